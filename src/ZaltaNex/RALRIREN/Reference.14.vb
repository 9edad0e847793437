' Declares data-contract classes for sales order line changes, their custom field values, and
' build assembly headers with their component lines, all exchanged through DataContractSerializer.
' Each class keeps one private backing field per member and exposes it through a property. The
' property's setter stores the new value and raises PropertyChanged only when its equality check
' says the value differs. Each class also keeps unrecognised incoming members in ExtensionData, so
' they can be written out again. BuildAssemblyInfoFromQB extends BuildAssemblyHeaderFromQB and
' reuses its event and RaisePropertyChanged instead of declaring its own. No member computes or
' validates a value, so every setter stores exactly what it is given.
Namespace ZaltaNex.RALRIREN
    
    ''' <summary>
    ''' The class carries both Serializable and DataContract, so it follows two separate rule sets:
    ''' BinaryFormatter-style serialization of fields, and data-contract serialization of DataMember
    ''' properties. The KnownType entry lets DataContractSerializer accept a SOLineChangesFromSP
    ''' instance wherever this contract is declared, with the message marking it by its own contract
    ''' name. DebuggerStepThrough makes the debugger step over these accessors rather than into
    ''' them.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="SalesOrderLineChangesFromSP", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN.LinqModel"),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(ZaltaNex.RALRIREN.SOLineChangesFromSP))>  _
    Public Class SalesOrderLineChangesFromSP
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' This store is what IExtensibleDataObject uses to hold members the contract does not
        ''' know, so they can be written back out. Because it is NonSerialized, a binary copy of the
        ''' object drops it. An instance cloned that way and then sent back through the data
        ''' contract therefore loses those extra members.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField only matters to the Serializable path: when a binary stream lacks this
        ''' field, deserialization leaves it at its default instead of failing. Integers then read
        ''' as 0 and strings as Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SOLFSP_IDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SOHFSP_IDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TxnLineIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ItemRefListIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ItemRefFullNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DescriptionField As String
        
        ''' <summary>
        ''' The quantity, rate and total fields are nullable, so Nothing (not supplied) stays
        ''' distinct from a real 0. Code reading them must check HasValue before using Value, or it
        ''' will throw on an absent number.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private QuantityOrderedField As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private QuantityInvoicedField As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RateField As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LineTotalField As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IsManuallyClosedField As System.Nullable(Of Boolean)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Other1Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Other2Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UOMField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UOMSetListIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UOMSetFullNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatusFromQBField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ItemTypeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SalesTaxCodeListIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SalesTaxCodeFullNameField As String
        
        ''' <summary>
        ''' The serializer fills this during deserialization and reads it back when writing.
        ''' Browsable(false) hides it from property grids and designers. Unlike the data properties,
        ''' its setter neither compares values nor raises PropertyChanged.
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
        ''' A DataMember with no Order is written before all ordered ones, so the element sequence
        ''' is SOLFSP_ID first, then Order 1 through 19 (SOHFSP_ID, TxnLineID, …
        ''' SalesTaxCodeFullName). Changing or adding an Order value changes the XML element order
        ''' that peers must expect.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SOLFSP_ID() As Integer
            Get
                Return Me.SOLFSP_IDField
            End Get
            Set
                ' Integer.Equals(Object) boxes the incoming value and compares numbers. Assigning
                ' 5 when 5 is already stored raises nothing; assigning 6 stores it and then raises
                ' the event. Because the field is written before the event fires, a handler that
                ' reads SOLFSP_ID sees the new value.
                If (Me.SOLFSP_IDField.Equals(value) <> true) Then
                    Me.SOLFSP_IDField = value
                    Me.RaisePropertyChanged("SOLFSP_ID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=1)>  _
        Public Property SOHFSP_ID() As Integer
            Get
                Return Me.SOHFSP_IDField
            End Get
            Set
                If (Me.SOHFSP_IDField.Equals(value) <> true) Then
                    Me.SOHFSP_IDField = value
                    Me.RaisePropertyChanged("SOHFSP_ID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
        Public Property TxnLineID() As String
            Get
                Return Me.TxnLineIDField
            End Get
            Set
                ' Strings are compared by reference, not by content. Nothing to Nothing raises no
                ' event, but assigning a different string instance with identical text still
                ' counts as a change: for example, "A" replaced by New String("A"c, 1) stores the
                ' new instance and raises TxnLineID.
                If (Object.ReferenceEquals(Me.TxnLineIDField, value) <> true) Then
                    Me.TxnLineIDField = value
                    Me.RaisePropertyChanged("TxnLineID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
        Public Property ItemRefListID() As String
            Get
                Return Me.ItemRefListIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ItemRefListIDField, value) <> true) Then
                    Me.ItemRefListIDField = value
                    Me.RaisePropertyChanged("ItemRefListID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
        Public Property ItemRefFullName() As String
            Get
                Return Me.ItemRefFullNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ItemRefFullNameField, value) <> true) Then
                    Me.ItemRefFullNameField = value
                    Me.RaisePropertyChanged("ItemRefFullName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
        Public Property Description() As String
            Get
                Return Me.DescriptionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.DescriptionField, value) <> true) Then
                    Me.DescriptionField = value
                    Me.RaisePropertyChanged("Description")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
        Public Property QuantityOrdered() As System.Nullable(Of Decimal)
            Get
                Return Me.QuantityOrderedField
            End Get
            Set
                ' Nullable(Of Decimal).Equals treats two Nothing values as equal and Nothing
                ' versus 0 as different. Decimal equality ignores scale, so with 2.5 stored,
                ' assigning 2.50 raises nothing and the field keeps 2.5, which is the text later
                ' serialized.
                If (Me.QuantityOrderedField.Equals(value) <> true) Then
                    Me.QuantityOrderedField = value
                    Me.RaisePropertyChanged("QuantityOrdered")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=7)>  _
        Public Property QuantityInvoiced() As System.Nullable(Of Decimal)
            Get
                Return Me.QuantityInvoicedField
            End Get
            Set
                If (Me.QuantityInvoicedField.Equals(value) <> true) Then
                    Me.QuantityInvoicedField = value
                    Me.RaisePropertyChanged("QuantityInvoiced")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)>  _
        Public Property Rate() As System.Nullable(Of Decimal)
            Get
                Return Me.RateField
            End Get
            Set
                ' Rate, QuantityOrdered and LineTotal are stored independently. No setter derives
                ' LineTotal from the others, so changing Rate raises only "Rate" and leaves
                ' LineTotal as it was.
                If (Me.RateField.Equals(value) <> true) Then
                    Me.RateField = value
                    Me.RaisePropertyChanged("Rate")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=9)>  _
        Public Property LineTotal() As System.Nullable(Of Decimal)
            Get
                Return Me.LineTotalField
            End Get
            Set
                If (Me.LineTotalField.Equals(value) <> true) Then
                    Me.LineTotalField = value
                    Me.RaisePropertyChanged("LineTotal")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=10)>  _
        Public Property IsManuallyClosed() As System.Nullable(Of Boolean)
            Get
                Return Me.IsManuallyClosedField
            End Get
            Set
                ' This is a three-state flag. Moving from False to Nothing, or from Nothing to
                ' False, counts as a change and raises the event, while True to True does not.
                If (Me.IsManuallyClosedField.Equals(value) <> true) Then
                    Me.IsManuallyClosedField = value
                    Me.RaisePropertyChanged("IsManuallyClosed")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=11)>  _
        Public Property Other1() As String
            Get
                Return Me.Other1Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.Other1Field, value) <> true) Then
                    Me.Other1Field = value
                    Me.RaisePropertyChanged("Other1")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=12)>  _
        Public Property Other2() As String
            Get
                Return Me.Other2Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.Other2Field, value) <> true) Then
                    Me.Other2Field = value
                    Me.RaisePropertyChanged("Other2")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=13)>  _
        Public Property UOM() As String
            Get
                Return Me.UOMField
            End Get
            Set
                If (Object.ReferenceEquals(Me.UOMField, value) <> true) Then
                    Me.UOMField = value
                    Me.RaisePropertyChanged("UOM")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=14)>  _
        Public Property UOMSetListID() As String
            Get
                Return Me.UOMSetListIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.UOMSetListIDField, value) <> true) Then
                    Me.UOMSetListIDField = value
                    Me.RaisePropertyChanged("UOMSetListID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=15)>  _
        Public Property UOMSetFullName() As String
            Get
                Return Me.UOMSetFullNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.UOMSetFullNameField, value) <> true) Then
                    Me.UOMSetFullNameField = value
                    Me.RaisePropertyChanged("UOMSetFullName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=16)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=17)>  _
        Public Property ItemType() As String
            Get
                Return Me.ItemTypeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ItemTypeField, value) <> true) Then
                    Me.ItemTypeField = value
                    Me.RaisePropertyChanged("ItemType")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=18)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=19)>  _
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
        ''' A handler subscribed here receives the property name as a string. Listeners such as data
        ''' bindings match that string against the property they watch.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' VB's RaiseEvent does nothing when no handler is attached, so setters can call this
        ''' unconditionally. Handlers run synchronously inside the setter, and the field has already
        ''' been updated. An exception thrown by a handler therefore leaves the new value stored
        ''' while propagating out of the property assignment.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' This contract declares no KnownType of its own, so nothing here widens what the serializer
    ''' accepts in its place. It shares the same extension-data and change-notification pattern as
    ''' the line class but keeps separate copies of the field, event and raiser.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="SalesOrderLineCustomFieldChangesFromSP", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN.LinqModel")>  _
    Public Class SalesOrderLineCustomFieldChangesFromSP
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' SOLCFFSP_ID has no Order and is written first, giving the element sequence SOLCFFSP_ID,
        ''' SOHFSP_ID, SOLFSP_ID, DataExtName, DataExtValue, StatusFromQB.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SOLCFFSP_IDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SOHFSP_IDField As Integer
        
        ''' <summary>
        ''' SOHFSP_ID and SOLFSP_ID carry the same names as members of the line class, but nothing
        ''' here ties them together. As plain Integers, an absent value and a real 0 both read as 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SOLFSP_IDField As Integer
        
        ''' <summary>
        ''' DataExtName and DataExtValue form a name/value pair held as text. Nothing in this class
        ''' parses or checks DataExtValue against the name.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DataExtNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DataExtValueField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatusFromQBField As String
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SOLCFFSP_ID() As Integer
            Get
                Return Me.SOLCFFSP_IDField
            End Get
            Set
                If (Me.SOLCFFSP_IDField.Equals(value) <> true) Then
                    Me.SOLCFFSP_IDField = value
                    Me.RaisePropertyChanged("SOLCFFSP_ID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=1)>  _
        Public Property SOHFSP_ID() As Integer
            Get
                Return Me.SOHFSP_IDField
            End Get
            Set
                If (Me.SOHFSP_IDField.Equals(value) <> true) Then
                    Me.SOHFSP_IDField = value
                    Me.RaisePropertyChanged("SOHFSP_ID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
        Public Property SOLFSP_ID() As Integer
            Get
                Return Me.SOLFSP_IDField
            End Get
            Set
                If (Me.SOLFSP_IDField.Equals(value) <> true) Then
                    Me.SOLFSP_IDField = value
                    Me.RaisePropertyChanged("SOLFSP_ID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
        Public Property DataExtName() As String
            Get
                Return Me.DataExtNameField
            End Get
            Set
                ' Updating a name/value pair takes two assignments, and each raises its own event.
                ' A handler that reacts to the first one sees the new name alongside the old
                ' value.
                If (Object.ReferenceEquals(Me.DataExtNameField, value) <> true) Then
                    Me.DataExtNameField = value
                    Me.RaisePropertyChanged("DataExtName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
        Public Property DataExtValue() As String
            Get
                Return Me.DataExtValueField
            End Get
            Set
                If (Object.ReferenceEquals(Me.DataExtValueField, value) <> true) Then
                    Me.DataExtValueField = value
                    Me.RaisePropertyChanged("DataExtValue")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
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
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' The name passed in is a plain string literal in each setter. Renaming a property without
        ''' changing its literal makes listeners keyed on the new name miss the notification.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' A build assembly header plus its component lines. Its contract namespace is RALRIREN, not
    ''' RALRIREN.LinqModel like the base. Inherited members are written first in the base namespace,
    ''' then Lines in this one. The base's KnownType lets this type appear where a header is
    ''' declared, marked in the message by an xsi:type naming this contract.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="BuildAssemblyInfoFromQB", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
    Public Class BuildAssemblyInfoFromQB
        Inherits ZaltaNex.RALRIREN.BuildAssemblyHeaderFromQB
        
        ''' <summary>
        ''' When a message omits Lines, the field stays Nothing rather than becoming an empty list.
        ''' Code that iterates Lines must handle Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LinesField As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.BuildAssemblyLineFromQB)
        
        ''' <summary>
        ''' The setter compares list references. Calling Add, Remove or Clear on the current list
        ''' changes its contents without any PropertyChanged; only assigning a different list
        ''' instance, or Nothing, raises "Lines".
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Lines() As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.BuildAssemblyLineFromQB)
            Get
                Return Me.LinesField
            End Get
            Set
                If (Object.ReferenceEquals(Me.LinesField, value) <> true) Then
                    Me.LinesField = value
                    ' This calls the Protected raiser inherited from BuildAssemblyHeaderFromQB.
                    ' Subscribers attached to the base class event therefore receive "Lines"
                    ' alongside the header's own property names.
                    Me.RaisePropertyChanged("Lines")
                End If
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A plain header carries no Lines member; only the derived contract adds the component lines.
    ''' Code receiving a header-typed value must test its runtime type before expecting lines.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="BuildAssemblyHeaderFromQB", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN.LinqModel"),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(ZaltaNex.RALRIREN.BuildAssemblyInfoFromQB))>  _
    Public Class BuildAssemblyHeaderFromQB
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' CompanyID and BAHFQB_ID are non-nullable Integers, while most other numbers and dates
        ''' here are nullable. The two identifiers therefore cannot express "not supplied" and read
        ''' as 0 when missing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TxnHeaderIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TxnNumberField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ItemListIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ItemFullNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ItemSiteListIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ItemSiteFullNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SerialNumberField As String
        
        ''' <summary>
        ''' TxnDate and the timestamp fields are nullable Dates, so an unset date stays Nothing
        ''' instead of defaulting to Date.MinValue.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TxnDateField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RefNumberField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MemoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private QuantityToBuildField As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private QuantityCanBuildField As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IsPendingField As System.Nullable(Of Boolean)
        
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
        Private BAHFQB_IDField As Integer
        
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
        ''' CompanyID, TxnHeaderID and TxnNumber have no Order, so the serializer writes them first
        ''' in alphabetical order, ahead of ItemListID at Order 3. Orders 1 and 2 are unused, which
        ''' is allowed: only the relative ranking matters.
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
        Public Property TxnHeaderID() As String
            Get
                Return Me.TxnHeaderIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TxnHeaderIDField, value) <> true) Then
                    Me.TxnHeaderIDField = value
                    Me.RaisePropertyChanged("TxnHeaderID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property TxnNumber() As System.Nullable(Of Integer)
            Get
                Return Me.TxnNumberField
            End Get
            Set
                ' Nullable(Of Integer).Equals makes Nothing to Nothing a no-op. Moving from
                ' Nothing to 0 is a change that raises "TxnNumber".
                If (Me.TxnNumberField.Equals(value) <> true) Then
                    Me.TxnNumberField = value
                    Me.RaisePropertyChanged("TxnNumber")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
        Public Property ItemListID() As String
            Get
                Return Me.ItemListIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ItemListIDField, value) <> true) Then
                    Me.ItemListIDField = value
                    Me.RaisePropertyChanged("ItemListID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
        Public Property ItemFullName() As String
            Get
                Return Me.ItemFullNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ItemFullNameField, value) <> true) Then
                    Me.ItemFullNameField = value
                    Me.RaisePropertyChanged("ItemFullName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
        Public Property ItemSiteListID() As String
            Get
                Return Me.ItemSiteListIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ItemSiteListIDField, value) <> true) Then
                    Me.ItemSiteListIDField = value
                    Me.RaisePropertyChanged("ItemSiteListID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
        Public Property ItemSiteFullName() As String
            Get
                Return Me.ItemSiteFullNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ItemSiteFullNameField, value) <> true) Then
                    Me.ItemSiteFullNameField = value
                    Me.RaisePropertyChanged("ItemSiteFullName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=7)>  _
        Public Property SerialNumber() As String
            Get
                Return Me.SerialNumberField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SerialNumberField, value) <> true) Then
                    Me.SerialNumberField = value
                    Me.RaisePropertyChanged("SerialNumber")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)>  _
        Public Property TxnDate() As System.Nullable(Of Date)
            Get
                Return Me.TxnDateField
            End Get
            Set
                ' Date.Equals compares ticks only and ignores Kind. Assigning the same ticks
                ' marked Utc over a stored Local value raises nothing and keeps the old Kind. The
                ' serializer writes Kind into the text (a trailing Z for Utc, an offset for
                ' Local), so the output keeps the earlier form.
                If (Me.TxnDateField.Equals(value) <> true) Then
                    Me.TxnDateField = value
                    Me.RaisePropertyChanged("TxnDate")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=9)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=10)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=11)>  _
        Public Property QuantityToBuild() As System.Nullable(Of Decimal)
            Get
                Return Me.QuantityToBuildField
            End Get
            Set
                If (Me.QuantityToBuildField.Equals(value) <> true) Then
                    Me.QuantityToBuildField = value
                    Me.RaisePropertyChanged("QuantityToBuild")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=12)>  _
        Public Property QuantityCanBuild() As System.Nullable(Of Decimal)
            Get
                Return Me.QuantityCanBuildField
            End Get
            Set
                If (Me.QuantityCanBuildField.Equals(value) <> true) Then
                    Me.QuantityCanBuildField = value
                    Me.RaisePropertyChanged("QuantityCanBuild")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=13)>  _
        Public Property IsPending() As System.Nullable(Of Boolean)
            Get
                Return Me.IsPendingField
            End Get
            Set
                If (Me.IsPendingField.Equals(value) <> true) Then
                    Me.IsPendingField = value
                    Me.RaisePropertyChanged("IsPending")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' No setter relates the five timestamps to one another. Nothing checks that CreatedDT
        ''' precedes ModifiedDT or that DeletedDT is set only once, so each value is serialized as
        ''' assigned.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=14)>  _
        Public Property CreatedDT() As System.Nullable(Of Date)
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=15)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=16)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=17)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=18)>  _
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
        ''' BAHFQB_ID has the highest Order and is written last among the header's members. In the
        ''' derived contract, Lines follows it.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=19)>  _
        Public Property BAHFQB_ID() As Integer
            Get
                Return Me.BAHFQB_IDField
            End Get
            Set
                If (Me.BAHFQB_IDField.Equals(value) <> true) Then
                    Me.BAHFQB_IDField = value
                    Me.RaisePropertyChanged("BAHFQB_ID")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' BuildAssemblyInfoFromQB calls this inherited raiser. Making it Private, or moving the
        ''' event out of this class, would break the Lines setter.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
