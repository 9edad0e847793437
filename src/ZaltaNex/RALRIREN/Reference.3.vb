' Three record classes describe item custom fields, item lines and inventory sites for exchange
' through the data contract serializer, all under one XML contract namespace. Each public property
' reads a private backing field, and its setter writes the field only when the new value differs
' from the stored one. After writing, the setter calls RaisePropertyChanged with the property's
' own name, so bound listeners hear about real changes only. Members in an incoming payload that
' match no property are kept in ExtensionData and written back out on the next serialization.
' Member order on the wire comes from each property's DataMember Order, and unordered members come
' first.
Namespace ZaltaNex.RALRIREN
    
    ''' <summary>
    ''' The contract Name and Namespace fix the XML element name and namespace, so renaming the
    ''' class or its namespace leaves the wire format unchanged. DebuggerStepThrough makes the
    ''' debugger step over these accessors. Serializable also lets the formatter serializers copy
    ''' the fields, which is the path where the NonSerialized and OptionalField markers below take
    ''' effect.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="ItemCustomFieldFromQB", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN.LinqModel"),  _
     System.SerializableAttribute()>  _
    Public Class ItemCustomFieldFromQB
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' NonSerialized keeps this field out of formatter serialization, so a binary copy of the
        ''' object loses any unknown members captured here. The data contract path still keeps them
        ''' through the ExtensionData property.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets formatter deserialization accept a stream that lacks this field,
        ''' leaving it at its default. For an Integer that default is 0, so a missing company reads
        ''' the same as company 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ItemListIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DataExtNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DataExtTypeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DataExtValueField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeletedDTField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' In this class CreatedDT and ModifiedDT are plain Date, not nullable as in the other two
        ''' classes, so an unset value reads as Date.MinValue rather than Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedDTField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedDTField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedInCISMDTField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedInCISMDTField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Holds XML members that matched no property during deserialization so they can be emitted
        ''' again. Its setter has no change check and raises no event. Browsable(false) hides it
        ''' from property grids and designers.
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
        ''' With no Order, CompanyID is written before every ordered member, and unordered members
        ''' sort alphabetically, so the sequence is CompanyID, ItemListID, then DataExtName at Order
        ''' 2 through ModifiedInCISMDT at Order 9.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CompanyID() As Integer
            Get
                Return Me.CompanyIDField
            End Get
            Set
                ' Integer Equals compares values, so assigning 7 while 7 is stored skips both the
                ' write and the event.
                If (Me.CompanyIDField.Equals(value) = false) Then
                    Me.CompanyIDField = value
                    Me.RaisePropertyChanged("CompanyID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ItemListID() As String
            Get
                Return Me.ItemListIDField
            End Get
            Set
                ' Strings are compared by reference, not by text. Two separate instances of the
                ' same text count as a change and raise the event, while assigning the very same
                ' instance, or Nothing over Nothing, does not.
                If (Object.ReferenceEquals(Me.ItemListIDField, value) = false) Then
                    Me.ItemListIDField = value
                    Me.RaisePropertyChanged("ItemListID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order starts at 2 here, and no member uses 1. Gaps are allowed because only the relative
        ''' order decides the element sequence, but both ends must agree on it.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
        Public Property DataExtName() As String
            Get
                Return Me.DataExtNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.DataExtNameField, value) = false) Then
                    Me.DataExtNameField = value
                    Me.RaisePropertyChanged("DataExtName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
        Public Property DataExtType() As String
            Get
                Return Me.DataExtTypeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.DataExtTypeField, value) = false) Then
                    Me.DataExtTypeField = value
                    Me.RaisePropertyChanged("DataExtType")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
        Public Property DataExtValue() As String
            Get
                Return Me.DataExtValueField
            End Get
            Set
                If (Object.ReferenceEquals(Me.DataExtValueField, value) = false) Then
                    Me.DataExtValueField = value
                    Me.RaisePropertyChanged("DataExtValue")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
        Public Property DeletedDT() As System.Nullable(Of Date)
            Get
                Return Me.DeletedDTField
            End Get
            Set
                ' Nullable Equals boxes the incoming value. Nothing over Nothing counts as equal
                ' and stays silent, while a date over Nothing, or Nothing over a date, raises
                ' DeletedDT.
                If (Me.DeletedDTField.Equals(value) = false) Then
                    Me.DeletedDTField = value
                    Me.RaisePropertyChanged("DeletedDT")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
        Public Property CreatedDT() As Date
            Get
                Return Me.CreatedDTField
            End Get
            Set
                ' Date Equals compares ticks only and ignores Kind. Assigning the same instant
                ' marked Utc over one marked Local is not treated as a change, so the stored Kind
                ' stays as it was.
                If (Me.CreatedDTField.Equals(value) = false) Then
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
                ' The same tick-only comparison applies here. An update that differs only in Kind
                ' leaves ModifiedDT untouched and raises no event.
                If (Me.ModifiedDTField.Equals(value) = false) Then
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
                ' Both the value and the null state are compared, so clearing a set date back to
                ' Nothing does raise CreatedInCISMDT.
                If (Me.CreatedInCISMDTField.Equals(value) = false) Then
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
                If (Me.ModifiedInCISMDTField.Equals(value) = false) Then
                    Me.ModifiedInCISMDTField = value
                    Me.RaisePropertyChanged("ModifiedInCISMDT")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Listeners attach here. The event is raised only from RaisePropertyChanged, after a
        ''' backing field has already been updated.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected, so derived classes can report changes for their own members. The name passed
        ''' must match a property name exactly, or binding listeners will not refresh that property.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' RaiseEvent does nothing when no handler is attached. Handlers run synchronously on
            ' the setting thread and already see the new value when they read the property.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' This class has the same structure as the custom field record and shares its contract
    ''' namespace. Here every date member is nullable, and the record adds the item line's own
    ''' identifier, name, quantity, active flag and line number.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="ItemLineFromQB", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN.LinqModel"),  _
     System.SerializableAttribute()>  _
    Public Class ItemLineFromQB
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' This field is excluded from formatter serialization, so formatter copies do not carry
        ''' the data contract round-trip data.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ItemListIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ItemLineListIDField As String
        
        ''' <summary>
        ''' This CreatedDT is nullable, unlike the plain Date in ItemCustomFieldFromQB. Code copying
        ''' dates between the two records has to handle Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedDTField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeletedDTField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedDTField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedInCISMDTField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedInCISMDTField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LineItemFullNameField As String
        
        ''' <summary>
        ''' Quantity is a nullable Decimal, so an absent quantity stays distinct from zero.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LineItemQuantityField As System.Nullable(Of Decimal)
        
        ''' <summary>
        ''' IsActive has three states here, Nothing, True and False.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IsActiveField As System.Nullable(Of Boolean)
        
        ''' <summary>
        ''' LineNumber is a plain Integer, so a missing line number reads as 0, the same as an
        ''' explicit 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LineNumberField As Integer
        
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
        ''' CompanyID and ItemListID carry no Order, so they are written first in alphabetical
        ''' order, ahead of ItemLineListID at Order 2.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CompanyID() As Integer
            Get
                Return Me.CompanyIDField
            End Get
            Set
                If (Me.CompanyIDField.Equals(value) = false) Then
                    Me.CompanyIDField = value
                    Me.RaisePropertyChanged("CompanyID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ItemListID() As String
            Get
                Return Me.ItemListIDField
            End Get
            Set
                ' The reference comparison means that reassigning the same text from a freshly
                ' deserialized string still raises ItemListID.
                If (Object.ReferenceEquals(Me.ItemListIDField, value) = false) Then
                    Me.ItemListIDField = value
                    Me.RaisePropertyChanged("ItemListID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
        Public Property ItemLineListID() As String
            Get
                Return Me.ItemLineListIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ItemLineListIDField, value) = false) Then
                    Me.ItemLineListIDField = value
                    Me.RaisePropertyChanged("ItemLineListID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
        Public Property CreatedDT() As System.Nullable(Of Date)
            Get
                Return Me.CreatedDTField
            End Get
            Set
                ' Nothing over Nothing stays silent here. Otherwise the comparison uses ticks
                ' only, so only a different instant or a change to or from Nothing counts.
                If (Me.CreatedDTField.Equals(value) = false) Then
                    Me.CreatedDTField = value
                    Me.RaisePropertyChanged("CreatedDT")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
        Public Property DeletedDT() As System.Nullable(Of Date)
            Get
                Return Me.DeletedDTField
            End Get
            Set
                If (Me.DeletedDTField.Equals(value) = false) Then
                    Me.DeletedDTField = value
                    Me.RaisePropertyChanged("DeletedDT")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
        Public Property ModifiedDT() As System.Nullable(Of Date)
            Get
                Return Me.ModifiedDTField
            End Get
            Set
                ' Kind is ignored in this comparison as well. A modified date reissued with
                ' another Kind but the same ticks is not stored.
                If (Me.ModifiedDTField.Equals(value) = false) Then
                    Me.ModifiedDTField = value
                    Me.RaisePropertyChanged("ModifiedDT")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
        Public Property CreatedInCISMDT() As System.Nullable(Of Date)
            Get
                Return Me.CreatedInCISMDTField
            End Get
            Set
                If (Me.CreatedInCISMDTField.Equals(value) = false) Then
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
                If (Me.ModifiedInCISMDTField.Equals(value) = false) Then
                    Me.ModifiedInCISMDTField = value
                    Me.RaisePropertyChanged("ModifiedInCISMDT")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)>  _
        Public Property LineItemFullName() As String
            Get
                Return Me.LineItemFullNameField
            End Get
            Set
                ' The reference comparison means the event can fire when the name text is
                ' unchanged.
                If (Object.ReferenceEquals(Me.LineItemFullNameField, value) = false) Then
                    Me.LineItemFullNameField = value
                    Me.RaisePropertyChanged("LineItemFullName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=9)>  _
        Public Property LineItemQuantity() As System.Nullable(Of Decimal)
            Get
                Return Me.LineItemQuantityField
            End Get
            Set
                ' Decimal Equals compares numeric value, not scale. Setting 2.50 over a stored 2.5
                ' is treated as equal, so the stored value keeps its scale and still prints as
                ' "2.5".
                If (Me.LineItemQuantityField.Equals(value) = false) Then
                    Me.LineItemQuantityField = value
                    Me.RaisePropertyChanged("LineItemQuantity")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=10)>  _
        Public Property IsActive() As System.Nullable(Of Boolean)
            Get
                Return Me.IsActiveField
            End Get
            Set
                ' Each of the three states is distinct. Nothing to False raises IsActive, while
                ' False to False does not.
                If (Me.IsActiveField.Equals(value) = false) Then
                    Me.IsActiveField = value
                    Me.RaisePropertyChanged("IsActive")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=11)>  _
        Public Property LineNumber() As Integer
            Get
                Return Me.LineNumberField
            End Get
            Set
                ' Setting 0 on a new instance raises nothing, because the field already defaults
                ' to 0.
                If (Me.LineNumberField.Equals(value) = false) Then
                    Me.LineNumberField = value
                    Me.RaisePropertyChanged("LineNumber")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' This event follows the same contract as in the other records, one notification per real
        ''' change.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' This method is called only from the setters, each of which passes its own property name.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' A new event-args object is created per change. No handler means no work beyond the
            ' allocation.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' The inventory site record carries its own integer key alongside CompanyID and the site
    ''' identifier, plus contact and address text and nullable flags. Its five audit dates occupy
    ''' the last Order slots.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="InventorySiteFromQB", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN.LinqModel"),  _
     System.SerializableAttribute()>  _
    Public Class InventorySiteFromQB
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Unknown-member data is dropped on formatter copies of a site, just as it is for the
        ''' other records.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' An unset key reads as 0 under formatter deserialization because of OptionalField.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ISFQB_IDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private InventorySiteIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private InventorySiteNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SiteDescriptionField As String
        
        ''' <summary>
        ''' IsActive and IsDefault are nullable, so Nothing stays distinct from False for both
        ''' flags.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IsActiveField As System.Nullable(Of Boolean)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IsDefaultField As System.Nullable(Of Boolean)
        
        ''' <summary>
        ''' Contact, phone, fax, email and address fields are free text with no checks, and each
        ''' setter applies only the reference comparison.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ContactField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PhoneField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FaxField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EmailField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Address1Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Address2Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CityField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StateField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PostalCodeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CountryField As String
        
        ''' <summary>
        ''' All five audit dates are nullable in this record.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedDTField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedDTField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeletedDTField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedInCISMDTField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedInCISMDTField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Captures site members that no property matches so that they survive a read-then-write
        ''' pass.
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
        ''' ISFQB_ID has no Order, so it is written first. CompanyID follows at Order 1, and each
        ''' later member takes the next number up to 21.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ISFQB_ID() As Integer
            Get
                Return Me.ISFQB_IDField
            End Get
            Set
                If (Me.ISFQB_IDField.Equals(value) = false) Then
                    Me.ISFQB_IDField = value
                    Me.RaisePropertyChanged("ISFQB_ID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Changing any Order value here changes the element sequence that both ends must expect.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=1)>  _
        Public Property CompanyID() As Integer
            Get
                Return Me.CompanyIDField
            End Get
            Set
                ' Integer values are compared, so only a different company number raises
                ' CompanyID.
                If (Me.CompanyIDField.Equals(value) = false) Then
                    Me.CompanyIDField = value
                    Me.RaisePropertyChanged("CompanyID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
        Public Property InventorySiteID() As String
            Get
                Return Me.InventorySiteIDField
            End Get
            Set
                ' The site identifier is compared by reference, so an equal string from another
                ' source still raises InventorySiteID.
                If (Object.ReferenceEquals(Me.InventorySiteIDField, value) = false) Then
                    Me.InventorySiteIDField = value
                    Me.RaisePropertyChanged("InventorySiteID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
        Public Property InventorySiteName() As String
            Get
                Return Me.InventorySiteNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.InventorySiteNameField, value) = false) Then
                    Me.InventorySiteNameField = value
                    Me.RaisePropertyChanged("InventorySiteName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
        Public Property SiteDescription() As String
            Get
                Return Me.SiteDescriptionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SiteDescriptionField, value) = false) Then
                    Me.SiteDescriptionField = value
                    Me.RaisePropertyChanged("SiteDescription")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
        Public Property IsActive() As System.Nullable(Of Boolean)
            Get
                Return Me.IsActiveField
            End Get
            Set
                ' Nullable comparison is used here, so True over Nothing raises IsActive while
                ' True over True does not.
                If (Me.IsActiveField.Equals(value) = false) Then
                    Me.IsActiveField = value
                    Me.RaisePropertyChanged("IsActive")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
        Public Property IsDefault() As System.Nullable(Of Boolean)
            Get
                Return Me.IsDefaultField
            End Get
            Set
                ' IsDefault is compared the same way. Clearing it to Nothing counts as a change.
                If (Me.IsDefaultField.Equals(value) = false) Then
                    Me.IsDefaultField = value
                    Me.RaisePropertyChanged("IsDefault")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=7)>  _
        Public Property Contact() As String
            Get
                Return Me.ContactField
            End Get
            Set
                ' Every contact and address setter from here down uses the same reference test, so
                ' reassigned equal text still notifies.
                If (Object.ReferenceEquals(Me.ContactField, value) = false) Then
                    Me.ContactField = value
                    Me.RaisePropertyChanged("Contact")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)>  _
        Public Property Phone() As String
            Get
                Return Me.PhoneField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PhoneField, value) = false) Then
                    Me.PhoneField = value
                    Me.RaisePropertyChanged("Phone")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=9)>  _
        Public Property Fax() As String
            Get
                Return Me.FaxField
            End Get
            Set
                If (Object.ReferenceEquals(Me.FaxField, value) = false) Then
                    Me.FaxField = value
                    Me.RaisePropertyChanged("Fax")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=10)>  _
        Public Property Email() As String
            Get
                Return Me.EmailField
            End Get
            Set
                If (Object.ReferenceEquals(Me.EmailField, value) = false) Then
                    Me.EmailField = value
                    Me.RaisePropertyChanged("Email")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=11)>  _
        Public Property Address1() As String
            Get
                Return Me.Address1Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.Address1Field, value) = false) Then
                    Me.Address1Field = value
                    Me.RaisePropertyChanged("Address1")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=12)>  _
        Public Property Address2() As String
            Get
                Return Me.Address2Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.Address2Field, value) = false) Then
                    Me.Address2Field = value
                    Me.RaisePropertyChanged("Address2")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=13)>  _
        Public Property City() As String
            Get
                Return Me.CityField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CityField, value) = false) Then
                    Me.CityField = value
                    Me.RaisePropertyChanged("City")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=14)>  _
        Public Property State() As String
            Get
                Return Me.StateField
            End Get
            Set
                If (Object.ReferenceEquals(Me.StateField, value) = false) Then
                    Me.StateField = value
                    Me.RaisePropertyChanged("State")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=15)>  _
        Public Property PostalCode() As String
            Get
                Return Me.PostalCodeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PostalCodeField, value) = false) Then
                    Me.PostalCodeField = value
                    Me.RaisePropertyChanged("PostalCode")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=16)>  _
        Public Property Country() As String
            Get
                Return Me.CountryField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CountryField, value) = false) Then
                    Me.CountryField = value
                    Me.RaisePropertyChanged("Country")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' In this record the audit dates come after the contact and address members, at Order 17
        ''' to 21. The sequence is CreatedDT, ModifiedDT, DeletedDT, then the two RALRIREN dates.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=17)>  _
        Public Property CreatedDT() As System.Nullable(Of Date)
            Get
                ' The stored nullable date is returned as is, so an unset date reads as Nothing.
                Return Me.CreatedDTField
            End Get
            Set
                ' Ticks decide equality and Kind does not, so only a different instant or a change
                ' to or from Nothing raises CreatedDT.
                If (Me.CreatedDTField.Equals(value) = false) Then
                    Me.CreatedDTField = value
                    Me.RaisePropertyChanged("CreatedDT")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=18)>  _
        Public Property ModifiedDT() As System.Nullable(Of Date)
            Get
                Return Me.ModifiedDTField
            End Get
            Set
                If (Me.ModifiedDTField.Equals(value) = false) Then
                    Me.ModifiedDTField = value
                    Me.RaisePropertyChanged("ModifiedDT")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=19)>  _
        Public Property DeletedDT() As System.Nullable(Of Date)
            Get
                Return Me.DeletedDTField
            End Get
            Set
                ' A site whose DeletedDT goes back to Nothing raises the event, because a value
                ' compared with Nothing is unequal.
                If (Me.DeletedDTField.Equals(value) = false) Then
                    Me.DeletedDTField = value
                    Me.RaisePropertyChanged("DeletedDT")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=20)>  _
        Public Property CreatedInCISMDT() As System.Nullable(Of Date)
            Get
                Return Me.CreatedInCISMDTField
            End Get
            Set
                If (Me.CreatedInCISMDTField.Equals(value) = false) Then
                    Me.CreatedInCISMDTField = value
                    Me.RaisePropertyChanged("CreatedInCISMDT")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=21)>  _
        Public Property ModifiedInCISMDT() As System.Nullable(Of Date)
            Get
                Return Me.ModifiedInCISMDTField
            End Get
            Set
                ' This is the last member in the site sequence at Order 21. Adding a member after
                ' it needs a higher Order on both ends.
                If (Me.ModifiedInCISMDTField.Equals(value) = false) Then
                    Me.ModifiedInCISMDTField = value
                    Me.RaisePropertyChanged("ModifiedInCISMDT")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Listeners on a site are notified once per changed member, after the backing field has
        ''' been written.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' This method is called only from this class's setters, each of which passes its own
        ''' property name.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' VB skips RaiseEvent when no handler is attached, so setters work the same on a fresh
            ' or deserialized instance with no listeners.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace
