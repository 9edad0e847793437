' Defines data-contract types for job-type and item records that DataContractSerializer reads and
' writes as XML and that report edits through INotifyPropertyChanged. Every public data property
' wraps a private field. Its setter compares the old and new values and, only when they differ,
' stores the value and calls RaisePropertyChanged with the property's name. ItemInfoFromQB
' inherits ItemFromQB and reuses its fields, event and raise helper. ItemFromQB's KnownType
' attribute lets the serializer accept an ItemInfoFromQB wherever an ItemFromQB is declared. The
' classes share no state and need no call order, and unknown XML elements read during
' deserialization are kept in ExtensionData so they can be written out again.
Namespace ZaltaNex.RALRIREN
    
    ''' <summary>
    ''' The contract name and namespace are given explicitly, so renaming the VB class or namespace
    ''' leaves the XML unchanged, while editing either string breaks matching with peers that still
    ''' use the old one. Serializable also opens the class to the classic binary and SOAP
    ''' formatters, which honour the OptionalField marks below. DebuggerStepThrough makes the
    ''' debugger step over these accessors instead of into them.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="JobTypeFromQB", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN.LinqModel")>  _
    Public Class JobTypeFromQB
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds elements that DataContractSerializer read but could not match to a member, so a
        ''' round trip through this class keeps data it does not know about. NonSerialized keeps
        ''' this field out of classic formatter streams, so only the data-contract path carries it.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets a classic-formatter stream that lacks this field still deserialize,
        ''' leaving the default, 0 here. DataContractSerializer ignores the attribute and goes by
        ''' DataMember instead.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private JobTypeListIDField As String
        
        ''' <summary>
        ''' This is a non-nullable DateTime. If the CreatedDT element is absent, the property reads
        ''' DateTime.MinValue rather than Nothing, so a missing date cannot be told apart from a
        ''' real minimum date.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedDTField As System.DateTime
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedDTField As System.DateTime
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FullNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ParentJobTypeListIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ParentJobTypeFullNameField As String
        
        ''' <summary>
        ''' Unlike the two DateTime fields above, this is Nullable. A missing or nil element leaves
        ''' it without a value, and the same holds for the three nullable dates that follow.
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
        ''' This Integer reads 0 when its element is missing. With Order 12 it is the last element
        ''' in this contract.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private JTFQB_IDField As Integer
        
        ''' <summary>
        ''' Browsable(false) hides this from property grids and designers. Unlike the data
        ''' properties, its setter raises no PropertyChanged, so binding layers never see
        ''' ExtensionData change.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Overridable Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A DataMember without Order gets the default order, which sorts before every explicit
        ''' Order, and members sharing it are written alphabetically, so CompanyID precedes
        ''' JobTypeListID. Element names come from the property names, so renaming a property
        ''' renames its XML element.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CompanyID() As Integer
            Get
                Return Me.CompanyIDField
            End Get
            Set
                ' Integer.Equals compares values. Assigning 5 over a stored 5 stores nothing and
                ' stays silent, while 5 to 6 stores the value and notifies once.
                If (Me.CompanyIDField.Equals(value) <> true) Then
                    Me.CompanyIDField = value
                    Me.RaisePropertyChanged("CompanyID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property JobTypeListID() As String
            Get
                Return Me.JobTypeListIDField
            End Get
            Set
                ' Strings are compared by reference, not content. Replacing "A" with a separately
                ' built "A" fires PropertyChanged and swaps the instance even though the text is
                ' the same. Nothing to "" also counts as a change, because the two references
                ' differ.
                If (Object.ReferenceEquals(Me.JobTypeListIDField, value) <> true) Then
                    Me.JobTypeListIDField = value
                    Me.RaisePropertyChanged("JobTypeListID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Explicit orders start at 2 and rise by one per member. Only relative order matters, so
        ''' the unused 1 changes nothing. DataContractSerializer expects elements in this sequence,
        ''' so a peer that sends them in another order can leave members unset, with the unmatched
        ''' elements kept in ExtensionData.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
        Public Property CreatedDT() As Date
            Get
                Return Me.CreatedDTField
            End Get
            Set
                ' DateTime.Equals compares ticks and ignores Kind. Setting a Utc value with the
                ' same ticks as a stored Local value raises no event and keeps the stored Local
                ' Kind.
                If (Me.CreatedDTField.Equals(value) <> true) Then
                    Me.CreatedDTField = value
                    Me.RaisePropertyChanged("CreatedDT")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
        Public Property Name() As String
            Get
                Return Me.NameField
            End Get
            Set
                ' Same reference comparison as JobTypeListID. Writing back a Name read from a
                ' freshly deserialized copy fires the event even when the text is unchanged.
                If (Object.ReferenceEquals(Me.NameField, value) <> true) Then
                    Me.NameField = value
                    Me.RaisePropertyChanged("Name")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
        Public Property ParentJobTypeListID() As String
            Get
                Return Me.ParentJobTypeListIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ParentJobTypeListIDField, value) <> true) Then
                    Me.ParentJobTypeListIDField = value
                    Me.RaisePropertyChanged("ParentJobTypeListID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=7)>  _
        Public Property ParentJobTypeFullName() As String
            Get
                Return Me.ParentJobTypeFullNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ParentJobTypeFullNameField, value) <> true) Then
                    Me.ParentJobTypeFullNameField = value
                    Me.RaisePropertyChanged("ParentJobTypeFullName")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Three states are possible here: no value, True and False. Each move between two of them
        ''' is a change.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)>  _
        Public Property IsActive() As System.Nullable(Of Boolean)
            Get
                Return Me.IsActiveField
            End Get
            Set
                ' Value is boxed for Nullable.Equals(Object), and a Nullable without a value boxes
                ' to Nothing, which counts as equal to an empty Nullable. So Nothing over Nothing
                ' is silent, while Nothing to True or True to False notifies.
                If (Me.IsActiveField.Equals(value) <> true) Then
                    Me.IsActiveField = value
                    Me.RaisePropertyChanged("IsActive")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=9)>  _
        Public Property DeletedDT() As System.Nullable(Of Date)
            Get
                Return Me.DeletedDTField
            End Get
            Set
                ' The nullable comparison is the same as for IsActive. Clearing a set date back to
                ' Nothing is a change and notifies, and so is setting the first date.
                If (Me.DeletedDTField.Equals(value) <> true) Then
                    Me.DeletedDTField = value
                    Me.RaisePropertyChanged("DeletedDT")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=10)>  _
        Public Property CreatedInCISMDT() As System.Nullable(Of Date)
            Get
                Return Me.CreatedInCISMDTField
            End Get
            Set
                ' As with CreatedDT, the comparison ignores Kind when both values exist. Only
                ' HasValue and the tick count decide whether the event fires.
                If (Me.CreatedInCISMDTField.Equals(value) <> true) Then
                    Me.CreatedInCISMDTField = value
                    Me.RaisePropertyChanged("CreatedInCISMDT")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=11)>  _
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
        ''' Like CompanyID this Integer cannot be empty. Unset and 0 look the same to readers.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=12)>  _
        Public Property JTFQB_ID() As Integer
            Get
                Return Me.JTFQB_IDField
            End Get
            Set
                If (Me.JTFQB_IDField.Equals(value) <> true) Then
                    Me.JTFQB_IDField = value
                    Me.RaisePropertyChanged("JTFQB_ID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Handlers run synchronously inside whichever setter raised the event, on the caller's
        ''' thread. VB lets only the declaring class use RaiseEvent, so the event reaches code
        ''' outside this class only through RaisePropertyChanged.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' It is Protected so that derived contracts can reuse this event. Callers pass the
        ''' property name as a literal string, and it must match the property exactly, or listeners
        ''' filtering on that name miss the update.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' RaiseEvent does nothing when no handler is attached, so setters call this
            ' unconditionally. The sender is always Me, and a new args object is built for each
            ' change.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Extends ItemFromQB with two lists. Its contract namespace ends in "/RALRIREN", while the base
    ''' ends in "/RALRIREN.LinqModel". The base members are written first, under the base namespace, and
    ''' then these two under this one, so the two strings are not interchangeable. This class
    ''' declares no event of its own: its setters use the inherited RaisePropertyChanged, and
    ''' ExtensionData is inherited too.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="ItemInfoFromQB", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
    Public Class ItemInfoFromQB
        Inherits ItemFromQB
        
        ''' <summary>
        ''' This stays Nothing until it is set or deserialized. An absent element leaves it Nothing
        ''' rather than an empty list, so readers must check before iterating.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ItemCustomFieldsField As System.Collections.Generic.List(Of ItemCustomFieldFromQB)
        
        ''' <summary>
        ''' This has the same Nothing-until-set rule as ItemCustomFieldsField. The two lists are
        ''' independent, and either may be set without the other.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ItemLinesField As System.Collections.Generic.List(Of ItemLineFromQB)
        
        ''' <summary>
        ''' With no Order on either list member, they are written alphabetically, ItemCustomFields
        ''' then ItemLines. Renaming one of these properties renames its element and can reorder the
        ''' pair.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ItemCustomFields() As System.Collections.Generic.List(Of ItemCustomFieldFromQB)
            Get
                ' The getter returns the stored list itself, so Add or Remove through it changes
                ' this object without raising PropertyChanged.
                Return Me.ItemCustomFieldsField
            End Get
            Set
                ' The comparison is by reference. Reassigning the same list after editing it
                ' raises nothing, while a new list with identical contents still notifies.
                If (Object.ReferenceEquals(Me.ItemCustomFieldsField, value) <> true) Then
                    Me.ItemCustomFieldsField = value
                    Me.RaisePropertyChanged("ItemCustomFields")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ItemLines() As System.Collections.Generic.List(Of ItemLineFromQB)
            Get
                Return Me.ItemLinesField
            End Get
            Set
                ' This works like ItemCustomFields: only swapping in a different list instance,
                ' including Nothing, counts as a change.
                If (Object.ReferenceEquals(Me.ItemLinesField, value) <> true) Then
                    Me.ItemLinesField = value
                    Me.RaisePropertyChanged("ItemLines")
                End If
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' KnownType registers ItemInfoFromQB with the serializer. A member typed ItemFromQB can then
    ''' carry the derived type, tagged in the XML with that type's own contract name and namespace.
    ''' Without the registration, the serializer rejects such an instance.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="ItemFromQB", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN.LinqModel"),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(ItemInfoFromQB))>  _
    Public Class ItemFromQB
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' ItemInfoFromQB declares no storage of its own for unread elements and inherits this
        ''' field. As in JobTypeFromQB, classic formatters skip it.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' With OptionalField, an older classic-formatter stream missing this field still loads and
        ''' leaves CompanyID at 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ItemListIDField As String
        
        ''' <summary>
        ''' As in JobTypeFromQB, this is a plain DateTime that reads DateTime.MinValue when its
        ''' element is missing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedDTField As System.DateTime
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedDTField As System.DateTime
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FullNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IsActiveField As System.Nullable(Of Boolean)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ParentRefListIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SalesDescriptionField As String
        
        ''' <summary>
        ''' Prices, costs and quantities are Nullable Decimal, so a value that was never sent stays
        ''' distinct from zero.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SalesPriceField As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PurchaseDescriptionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PurchaseCostField As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AverageCostField As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private QuantityOnHandField As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private QuantityOnPOField As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private QuantityOnSOField As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TaxableField As System.Nullable(Of Boolean)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TypeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeletedDTField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedInCISMDTField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedInCISMDTField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' This Integer defaults to 0 when absent, so unset and zero look alike.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IFQB_IDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PreferredVendorFullNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PreferredVendorListIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MfrPartNumberField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UOMListIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UOMFullNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SalesTaxCodeListIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SalesTaxCodeFullNameField As String
        
        ''' <summary>
        ''' It is Overridable, but ItemInfoFromQB does not override it. The accessor pair matches
        ''' JobTypeFromQB, and the setter raises no change notification.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Overridable Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' CompanyID and ItemListID carry no Order and are written first, alphabetically. Each
        ''' remaining member below has an explicit Order, running without gaps from 2 to 28.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CompanyID() As Integer
            Get
                Return Me.CompanyIDField
            End Get
            Set
                ' Integer comparison by value: assigning the stored number again is silent.
                If (Me.CompanyIDField.Equals(value) <> true) Then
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
                ' This is a reference comparison. A ListID string equal in text but built
                ' separately still triggers a store and an event.
                If (Object.ReferenceEquals(Me.ItemListIDField, value) <> true) Then
                    Me.ItemListIDField = value
                    Me.RaisePropertyChanged("ItemListID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
        Public Property CreatedDT() As Date
            Get
                Return Me.CreatedDTField
            End Get
            Set
                ' The comparison is by ticks only, with Kind ignored. A same-instant value with a
                ' different Kind neither notifies nor replaces the stored Kind.
                If (Me.CreatedDTField.Equals(value) <> true) Then
                    Me.CreatedDTField = value
                    Me.RaisePropertyChanged("CreatedDT")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
        Public Property IsActive() As System.Nullable(Of Boolean)
            Get
                Return Me.IsActiveField
            End Get
            Set
                ' Nullable(Of Boolean).Equals treats two empty values as equal and otherwise
                ' compares the Booleans. Nothing over Nothing is silent, and False to Nothing
                ' notifies.
                If (Me.IsActiveField.Equals(value) <> true) Then
                    Me.IsActiveField = value
                    Me.RaisePropertyChanged("IsActive")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=7)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)>  _
        Public Property SalesDescription() As String
            Get
                Return Me.SalesDescriptionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SalesDescriptionField, value) <> true) Then
                    Me.SalesDescriptionField = value
                    Me.RaisePropertyChanged("SalesDescription")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The price is optional. Nothing means the element was missing or nil, not a zero price.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=9)>  _
        Public Property SalesPrice() As System.Nullable(Of Decimal)
            Get
                Return Me.SalesPriceField
            End Get
            Set
                ' Decimal equality is by value and ignores scale. Assigning 1.0 over a stored 1.00
                ' raises nothing and the field keeps 1.00, so the serialized text keeps the older
                ' trailing zeros.
                If (Me.SalesPriceField.Equals(value) <> true) Then
                    Me.SalesPriceField = value
                    Me.RaisePropertyChanged("SalesPrice")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=10)>  _
        Public Property PurchaseDescription() As String
            Get
                Return Me.PurchaseDescriptionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PurchaseDescriptionField, value) <> true) Then
                    Me.PurchaseDescriptionField = value
                    Me.RaisePropertyChanged("PurchaseDescription")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=11)>  _
        Public Property PurchaseCost() As System.Nullable(Of Decimal)
            Get
                Return Me.PurchaseCostField
            End Get
            Set
                ' The scale rule is the same as for SalesPrice. Nothing to 0 is a change and
                ' notifies, but 0 to 0.00 is not.
                If (Me.PurchaseCostField.Equals(value) <> true) Then
                    Me.PurchaseCostField = value
                    Me.RaisePropertyChanged("PurchaseCost")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=12)>  _
        Public Property AverageCost() As System.Nullable(Of Decimal)
            Get
                Return Me.AverageCostField
            End Get
            Set
                If (Me.AverageCostField.Equals(value) <> true) Then
                    Me.AverageCostField = value
                    Me.RaisePropertyChanged("AverageCost")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Nothing and 0 are distinct here. Going from 0 to Nothing, or back, stores the value and
        ''' notifies, while 2 over 2.0 stays silent.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=13)>  _
        Public Property QuantityOnHand() As System.Nullable(Of Decimal)
            Get
                Return Me.QuantityOnHandField
            End Get
            Set
                If (Me.QuantityOnHandField.Equals(value) <> true) Then
                    Me.QuantityOnHandField = value
                    Me.RaisePropertyChanged("QuantityOnHand")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=14)>  _
        Public Property QuantityOnPO() As System.Nullable(Of Decimal)
            Get
                Return Me.QuantityOnPOField
            End Get
            Set
                If (Me.QuantityOnPOField.Equals(value) <> true) Then
                    Me.QuantityOnPOField = value
                    Me.RaisePropertyChanged("QuantityOnPO")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=15)>  _
        Public Property QuantityOnSO() As System.Nullable(Of Decimal)
            Get
                Return Me.QuantityOnSOField
            End Get
            Set
                If (Me.QuantityOnSOField.Equals(value) <> true) Then
                    Me.QuantityOnSOField = value
                    Me.RaisePropertyChanged("QuantityOnSO")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Taxable has three states, Nothing, True and False, and every transition between them
        ''' notifies.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=16)>  _
        Public Property Taxable() As System.Nullable(Of Boolean)
            Get
                Return Me.TaxableField
            End Get
            Set
                If (Me.TaxableField.Equals(value) <> true) Then
                    Me.TaxableField = value
                    Me.RaisePropertyChanged("Taxable")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=17)>  _
        Public Property Type() As String
            Get
                Return Me.TypeField
            End Get
            Set
                ' Type is a plain String under the same reference rule. Its element name is Type,
                ' taken from the property name.
                If (Object.ReferenceEquals(Me.TypeField, value) <> true) Then
                    Me.TypeField = value
                    Me.RaisePropertyChanged("Type")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=18)>  _
        Public Property DeletedDT() As System.Nullable(Of Date)
            Get
                Return Me.DeletedDTField
            End Get
            Set
                ' A set DeletedDT going back to Nothing notifies like any other change. These
                ' setters put no rule between this date and IsActive.
                If (Me.DeletedDTField.Equals(value) <> true) Then
                    Me.DeletedDTField = value
                    Me.RaisePropertyChanged("DeletedDT")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=19)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=20)>  _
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
        ''' Order 21 places this key after the three nullable dates, and the members ordered 22 to
        ''' 28 follow it in the XML.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=21)>  _
        Public Property IFQB_ID() As Integer
            Get
                Return Me.IFQB_IDField
            End Get
            Set
                If (Me.IFQB_IDField.Equals(value) <> true) Then
                    Me.IFQB_IDField = value
                    Me.RaisePropertyChanged("IFQB_ID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Vendor, unit-of-measure and sales-tax references each come as a full-name and list-ID
        ''' string pair. Each half is set and notified on its own, so a handler can see one half
        ''' updated before the other.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=22)>  _
        Public Property PreferredVendorFullName() As String
            Get
                Return Me.PreferredVendorFullNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PreferredVendorFullNameField, value) <> true) Then
                    Me.PreferredVendorFullNameField = value
                    Me.RaisePropertyChanged("PreferredVendorFullName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=23)>  _
        Public Property PreferredVendorListID() As String
            Get
                Return Me.PreferredVendorListIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PreferredVendorListIDField, value) <> true) Then
                    Me.PreferredVendorListIDField = value
                    Me.RaisePropertyChanged("PreferredVendorListID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Free-form string compared by reference, defaulting to Nothing when the element is
        ''' absent.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=24)>  _
        Public Property MfrPartNumber() As String
            Get
                Return Me.MfrPartNumberField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MfrPartNumberField, value) <> true) Then
                    Me.MfrPartNumberField = value
                    Me.RaisePropertyChanged("MfrPartNumber")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=25)>  _
        Public Property UOMListID() As String
            Get
                Return Me.UOMListIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.UOMListIDField, value) <> true) Then
                    Me.UOMListIDField = value
                    Me.RaisePropertyChanged("UOMListID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=26)>  _
        Public Property UOMFullName() As String
            Get
                Return Me.UOMFullNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.UOMFullNameField, value) <> true) Then
                    Me.UOMFullNameField = value
                    Me.RaisePropertyChanged("UOMFullName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=27)>  _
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
        
        ''' <summary>
        ''' Order 28 ends the ItemFromQB members. For an ItemInfoFromQB instance the two lists come
        ''' after this element.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=28)>  _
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
        
        ''' <summary>
        ''' ItemFromQB declares its own event, separate from JobTypeFromQB's. The two classes share
        ''' no base other than Object, so a handler on one never hears the other.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' ItemInfoFromQB's two list setters also call this, so their notifications come through
        ''' this same event with the derived property names.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The sender is always Me, even when the raising setter is defined in ItemInfoFromQB,
            ' so handlers see the whole derived object.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
