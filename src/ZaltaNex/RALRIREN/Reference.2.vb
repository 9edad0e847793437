' Three data contract classes carry flat customer-related records (contacts, custom field values
' and ship-to addresses) between processes through the data contract serializer, and also through
' the runtime formatters via the Serializable attribute. Each class keeps its values in private
' backing fields. Public properties expose them, and each setter assigns the value and raises
' PropertyChanged only when it differs from the stored one. Any element the serializer cannot map
' is kept in ExtensionData, so a reader built from this contract can write such a record back
' without losing those elements. The classes share no state and have no required call order; any
' property may be set at any time.
Option Strict On
Option Explicit On


Namespace ZaltaNex.RALRIREN
    
    ''' <summary>
    ''' Carries one contact row keyed by CompanyID and CustomerListID. The contract name and
    ''' namespace string decide which incoming elements bind here, so changing either breaks
    ''' matching with the other side. DebuggerStepThrough makes the debugger step over these
    ''' accessors. The data contract serializer uses the DataContract attribute and ignores the
    ''' Serializable attribute. The Serializable attribute matters only for the runtime formatters,
    ''' which serialize the private fields directly.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="CustomerContactFromQB", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN.LinqModel"),  _
     System.SerializableAttribute()>  _
    Public Class CustomerContactFromQB
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds elements this contract does not know. NonSerialized keeps it out of runtime
        ''' formatter output, so unknown elements survive only a data contract round trip.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets a runtime formatter read a stream that lacks this field without
        ''' throwing. When the value is absent it stays 0, because no constructor sets it.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CustomerListIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ContactListIDField As String
        
        ''' <summary>
        ''' This is a plain Date, not a nullable one, so a record that omits it reads back as
        ''' Date.MinValue (midnight, first day of year one) rather than as "no value"; callers
        ''' cannot tell that apart from a real value of MinValue.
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
        ''' Unlike CreatedDT and ModifiedDT, this is nullable. Nothing is a distinct state, so an
        ''' absent or cleared date stays Nothing instead of becoming Date.MinValue.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeletedDTField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedInCISMDTField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedInCISMDTField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MethodsField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ContactTypeField As String
        
        ''' <summary>
        ''' Listeners get the property name as a string. No event fires for ExtensionData or for
        ''' assignments that leave the value unchanged.
        ''' </summary>
        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Browsable(false) hides this from property grids. The setter stores the value with no
        ''' comparison and raises no PropertyChanged, unlike every data member setter below.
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
        ''' Neither this member nor CustomerListID sets an Order, so the serializer writes both
        ''' first in alphabetical order: CompanyID, then CustomerListID. ContactListID follows at
        ''' Order 2.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CompanyID() As Integer
            Get
                Return Me.CompanyIDField
            End Get
            Set
                ' For an Integer, Equals compares values. Setting 5 when 5 is stored does nothing,
                ' while setting 6 stores it and raises one event named CompanyID.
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
                ' Strings are compared by reference, not by content. If the field holds one "ABC"
                ' instance and a different instance with the same text is assigned, as happens
                ' with each freshly deserialized string, the new instance is stored and
                ' PropertyChanged fires anyway. Assigning Nothing over Nothing raises nothing.
                If (Object.ReferenceEquals(Me.CustomerListIDField, value) <> true) Then
                    Me.CustomerListIDField = value
                    Me.RaisePropertyChanged("CustomerListID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Explicit orders run from 2 to 17 and are unique here, so elements are written and
        ''' expected in this sequence after the two unordered members. Inserting a member needs an
        ''' order that keeps the existing sequence.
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
        Public Property CreatedDT() As Date
            Get
                Return Me.CreatedDTField
            End Get
            Set
                ' Date.Equals compares ticks only and ignores Kind. So assigning the same instant
                ' tagged Utc when a Local value with equal ticks is stored counts as unchanged:
                ' the old Kind stays and no event is raised.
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
                ' This follows the same reference comparison as the other string members. Two Name
                ' values with equal text but separate instances still count as a change.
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
        Public Property DeletedDT() As System.Nullable(Of Date)
            Get
                Return Me.DeletedDTField
            End Get
            Set
                ' Nullable Equals treats Nothing against Nothing as equal and a value against
                ' Nothing as different. Clearing a set date therefore raises DeletedDT once, and
                ' clearing it again raises nothing. Two dates are compared by ticks, as with
                ' CreatedDT.
                If (Me.DeletedDTField.Equals(value) <> true) Then
                    Me.DeletedDTField = value
                    Me.RaisePropertyChanged("DeletedDT")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=14)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=15)>  _
        Public Property ModifiedInCISMDT() As System.Nullable(Of Date)
            Get
                Return Me.ModifiedInCISMDTField
            End Get
            Set
                ' This follows the same nullable comparison as DeletedDT. It sits at Order 15,
                ' after CreatedInCISMDT at 14.
                If (Me.ModifiedInCISMDTField.Equals(value) <> true) Then
                    Me.ModifiedInCISMDTField = value
                    Me.RaisePropertyChanged("ModifiedInCISMDT")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=16)>  _
        Public Property Methods() As String
            Get
                Return Me.MethodsField
            End Get
            Set
                ' Methods is only stored and compared as a string. Nothing here parses or checks
                ' its content.
                If (Object.ReferenceEquals(Me.MethodsField, value) <> true) Then
                    Me.MethodsField = value
                    Me.RaisePropertyChanged("Methods")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=17)>  _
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
        ''' Every setter in this class calls this after it has stored the new field value, so a
        ''' handler that reads the property sees the updated value. The name is passed as a literal
        ''' string, so renaming a property without changing its string leaves listeners watching a
        ''' name that never fires. RaiseEvent does nothing when no handler is attached. Being
        ''' Protected, a derived class can raise it too.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Carries one custom field entry for a customer as a name, type and value, each held as a
    ''' string. Every value is therefore held as text here; nothing in this class checks it against
    ''' DataExtType. The contract name, namespace, serializer attributes and change rules match
    ''' CustomerContactFromQB.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="CustomerCustomFieldFromQB", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN.LinqModel"),  _
     System.SerializableAttribute()>  _
    Public Class CustomerCustomFieldFromQB
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' This field is excluded from runtime formatter output, just as in the contact class.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CustomerListIDField As String
        
        ''' <summary>
        ''' Name, type and value are separate strings with no link enforced between them. Setting
        ''' DataExtType does not validate or convert DataExtValue.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DataExtNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DataExtTypeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DataExtValueField As String
        
        ''' <summary>
        ''' This nullable date sits before the non-nullable CreatedDT and ModifiedDT fields, but
        ''' field order has no effect on the data contract wire order, which the DataMember
        ''' attributes decide.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeletedDTField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedDTField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedDTField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedInCISMDTField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedInCISMDTField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' This works the same as in the contact class: one event per actual change, carrying the
        ''' property name.
        ''' </summary>
        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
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
        ''' Six members in this class lack an Order: CompanyID, CustomerListID, DataExtName,
        ''' DataExtType, DataExtValue and DeletedDT. They are written first, in alphabetical order,
        ''' in exactly that sequence. Adding another unordered member slots it into that
        ''' alphabetical run.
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
                ' This uses a reference comparison as in the contact class. A content-equal but
                ' distinct string still raises CustomerListID.
                If (Object.ReferenceEquals(Me.CustomerListIDField, value) <> true) Then
                    Me.CustomerListIDField = value
                    Me.RaisePropertyChanged("CustomerListID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DataExtName() As String
            Get
                Return Me.DataExtNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.DataExtNameField, value) <> true) Then
                    Me.DataExtNameField = value
                    Me.RaisePropertyChanged("DataExtName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DataExtType() As String
            Get
                Return Me.DataExtTypeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.DataExtTypeField, value) <> true) Then
                    Me.DataExtTypeField = value
                    Me.RaisePropertyChanged("DataExtType")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DataExtValue() As String
            Get
                Return Me.DataExtValueField
            End Get
            Set
                ' The value is text of any form. An empty string and Nothing are distinct
                ' references, so switching between them stores the new one and raises
                ' DataExtValue.
                If (Object.ReferenceEquals(Me.DataExtValueField, value) <> true) Then
                    Me.DataExtValueField = value
                    Me.RaisePropertyChanged("DataExtValue")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' DeletedDT has no Order, so it is written with the alphabetical group, before the
        ''' explicitly ordered CreatedDT, even though it is declared after the DataExt members.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeletedDT() As System.Nullable(Of Date)
            Get
                Return Me.DeletedDTField
            End Get
            Set
                If (Me.DeletedDTField.Equals(value) <> true) Then
                    Me.DeletedDTField = value
                    Me.RaisePropertyChanged("DeletedDT")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The explicit orders 6 to 9 follow the six unordered members. Only their relative order
        ''' matters, so CreatedDT, ModifiedDT, CreatedInCISMDT and ModifiedInCISMDT are written in
        ''' that sequence.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
        Public Property CreatedDT() As Date
            Get
                Return Me.CreatedDTField
            End Get
            Set
                If (Me.CreatedDTField.Equals(value) <> true) Then
                    Me.CreatedDTField = value
                    Me.RaisePropertyChanged("CreatedDT")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=7)>  _
        Public Property ModifiedDT() As Date
            Get
                Return Me.ModifiedDTField
            End Get
            Set
                ' The Date comparison ignores Kind here too. A value that differs only in Kind is
                ' neither stored nor reported.
                If (Me.ModifiedDTField.Equals(value) <> true) Then
                    Me.ModifiedDTField = value
                    Me.RaisePropertyChanged("ModifiedDT")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=9)>  _
        Public Property ModifiedInCISMDT() As System.Nullable(Of Date)
            Get
                Return Me.ModifiedInCISMDTField
            End Get
            Set
                ' Clearing to Nothing from a set date counts as a change. Assigning the same
                ' nullable date again does not.
                If (Me.ModifiedInCISMDTField.Equals(value) <> true) Then
                    Me.ModifiedInCISMDTField = value
                    Me.RaisePropertyChanged("ModifiedInCISMDT")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' This has the same contract as the contact class: the field is already updated when
        ''' handlers run, and the literal name must match the property.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Carries one ship-to address for a customer: a name, five free-form address lines, city,
    ''' state, postal code, country and a default flag. The contract name, namespace, serializer
    ''' attributes and change rules match the other two classes.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="ShipToAddressFromQB", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN.LinqModel"),  _
     System.SerializableAttribute()>  _
    Public Class ShipToAddressFromQB
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer
        
        ''' <summary>
        ''' Together with CompanyIDField, this field links the address to its customer record.
        ''' Nothing here enforces that link or that it is unique.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CustomerListIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ShipToAddressNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ShipToAddress1Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ShipToAddress2Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ShipToAddress3Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ShipToAddress4Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ShipToAddress5Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ShipToAddressCityField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ShipToAddressStateField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ShipToAddressPostalCodeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ShipToAddressCountryField As String
        
        ''' <summary>
        ''' This is nullable, so it has three states: True, False and Nothing. Nothing means the
        ''' flag was not supplied, which differs from False. Nothing here keeps only one address per
        ''' customer marked True.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DefaultShipToField As System.Nullable(Of Boolean)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeletedDTField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedDTField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedDTField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedInCISMDTField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedInCISMDTField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' This is raised once per changed data member and never for ExtensionData.
        ''' </summary>
        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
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
        ''' CompanyID, CustomerListID and ShipToAddressName lack an Order, so they are written
        ''' first, in alphabetical order: CompanyID, CustomerListID, ShipToAddressName.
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
                If (Object.ReferenceEquals(Me.CustomerListIDField, value) <> true) Then
                    Me.CustomerListIDField = value
                    Me.RaisePropertyChanged("CustomerListID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' This member has no Order, so it belongs to the leading alphabetical group, ahead of
        ''' ShipToAddress1 at Order 3.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ShipToAddressName() As String
            Get
                Return Me.ShipToAddressNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ShipToAddressNameField, value) <> true) Then
                    Me.ShipToAddressNameField = value
                    Me.RaisePropertyChanged("ShipToAddressName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
        Public Property ShipToAddress1() As String
            Get
                Return Me.ShipToAddress1Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.ShipToAddress1Field, value) <> true) Then
                    Me.ShipToAddress1Field = value
                    Me.RaisePropertyChanged("ShipToAddress1")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
        Public Property ShipToAddress2() As String
            Get
                Return Me.ShipToAddress2Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.ShipToAddress2Field, value) <> true) Then
                    Me.ShipToAddress2Field = value
                    Me.RaisePropertyChanged("ShipToAddress2")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
        Public Property ShipToAddress3() As String
            Get
                Return Me.ShipToAddress3Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.ShipToAddress3Field, value) <> true) Then
                    Me.ShipToAddress3Field = value
                    Me.RaisePropertyChanged("ShipToAddress3")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
        Public Property ShipToAddress4() As String
            Get
                Return Me.ShipToAddress4Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.ShipToAddress4Field, value) <> true) Then
                    Me.ShipToAddress4Field = value
                    Me.RaisePropertyChanged("ShipToAddress4")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=7)>  _
        Public Property ShipToAddress5() As String
            Get
                Return Me.ShipToAddress5Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.ShipToAddress5Field, value) <> true) Then
                    Me.ShipToAddress5Field = value
                    Me.RaisePropertyChanged("ShipToAddress5")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)>  _
        Public Property ShipToAddressCity() As String
            Get
                Return Me.ShipToAddressCityField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ShipToAddressCityField, value) <> true) Then
                    Me.ShipToAddressCityField = value
                    Me.RaisePropertyChanged("ShipToAddressCity")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=9)>  _
        Public Property ShipToAddressState() As String
            Get
                Return Me.ShipToAddressStateField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ShipToAddressStateField, value) <> true) Then
                    Me.ShipToAddressStateField = value
                    Me.RaisePropertyChanged("ShipToAddressState")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=10)>  _
        Public Property ShipToAddressPostalCode() As String
            Get
                Return Me.ShipToAddressPostalCodeField
            End Get
            Set
                ' Postal codes are kept as strings, so leading zeros and letters survive. The
                ' change check compares references, not text.
                If (Object.ReferenceEquals(Me.ShipToAddressPostalCodeField, value) <> true) Then
                    Me.ShipToAddressPostalCodeField = value
                    Me.RaisePropertyChanged("ShipToAddressPostalCode")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=11)>  _
        Public Property ShipToAddressCountry() As String
            Get
                Return Me.ShipToAddressCountryField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ShipToAddressCountryField, value) <> true) Then
                    Me.ShipToAddressCountryField = value
                    Me.RaisePropertyChanged("ShipToAddressCountry")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=12)>  _
        Public Property DefaultShipTo() As System.Nullable(Of Boolean)
            Get
                Return Me.DefaultShipToField
            End Get
            Set
                ' Nullable Boolean Equals separates all three states. Going from Nothing to False
                ' stores False and raises DefaultShipTo, and False to False raises nothing.
                If (Me.DefaultShipToField.Equals(value) <> true) Then
                    Me.DefaultShipToField = value
                    Me.RaisePropertyChanged("DefaultShipTo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=13)>  _
        Public Property DeletedDT() As System.Nullable(Of Date)
            Get
                Return Me.DeletedDTField
            End Get
            Set
                ' This uses the same nullable comparison as DefaultShipTo. Nothing and a date are
                ' different, and two dates compare by ticks only.
                If (Me.DeletedDTField.Equals(value) <> true) Then
                    Me.DeletedDTField = value
                    Me.RaisePropertyChanged("DeletedDT")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=14)>  _
        Public Property CreatedDT() As Date
            Get
                Return Me.CreatedDTField
            End Get
            Set
                ' The non-nullable Date compares by ticks and ignores Kind, so a value that
                ' differs only in Kind is dropped without notice.
                If (Me.CreatedDTField.Equals(value) <> true) Then
                    Me.CreatedDTField = value
                    Me.RaisePropertyChanged("CreatedDT")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=15)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=16)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=17)>  _
        Public Property ModifiedInCISMDT() As System.Nullable(Of Date)
            Get
                Return Me.ModifiedInCISMDTField
            End Get
            Set
                ' ModifiedInCISMDT is the last member, at Order 17, so it is the final element
                ' written for an address.
                If (Me.ModifiedInCISMDTField.Equals(value) <> true) Then
                    Me.ModifiedInCISMDTField = value
                    Me.RaisePropertyChanged("ModifiedInCISMDT")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' This has the same contract as in the other classes. The field is set before the event
        ''' fires, and the literal name must match the property it reports.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
