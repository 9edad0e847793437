' Defines data contracts for the .NET DataContractSerializer: a sales-transaction line, a derived
' line that also carries a list of line custom fields, a single line custom field, a four-string
' tuple structure, and a sales-order record that adds header custom fields and lines to an
' inherited header type. Each data member has a private backing field and a property whose setter
' stores the value and raises PropertyChanged only when the new value differs from the old one.
' Each contract also keeps an ExtensionData slot, so XML elements the contract does not recognise
' survive a read-then-write round trip. The contract names, namespaces and Order values fix the
' XML shape, so both ends must agree on them.
Option Strict On
Option Explicit On


Namespace ZaltaNex.RALRIREN
    
    ''' <summary>
    ''' Derived line contract in its own XML namespace; when serialized, the serializer writes all
    ''' inherited members first, in their Order sequence, and then LineCustomFields, so the
    ''' inherited layout stays unchanged.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="STLineChangesFromSP", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
    Public Class STLineChangesFromSP
        Inherits SalesTransactionLineChangesFromSP
        
        ''' <summary>
        ''' OptionalField lets formatter-based deserialization of a stream that lacks this field
        ''' succeed, leaving the list Nothing. The field is never initialised here, so
        ''' LineCustomFields is Nothing until assigned and callers must check before iterating.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LineCustomFieldsField As List(Of SalesTransactionLineCustomFieldChangesFromSP)
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property LineCustomFields() As List(Of SalesTransactionLineCustomFieldChangesFromSP)
            Get
                Return Me.LineCustomFieldsField
            End Get
            Set
                ' The test compares list identity only, so adding or removing items in the current
                ' list raises nothing, and assigning the same instance back after changing it also
                ' raises nothing; only a different list instance (or Nothing) triggers the event.
                If (Object.ReferenceEquals(Me.LineCustomFieldsField, value) <> true) Then
                    Me.LineCustomFieldsField = value
                    ' Calls the Protected helper inherited from SalesTransactionLineChangesFromSP,
                    ' which is why that helper is not Private.
                    Me.RaisePropertyChanged("LineCustomFields")
                End If
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' KnownType tells the serializer that a STLineChangesFromSP may appear wherever this base type
    ''' is declared; without it, sending the derived type through a base-typed member fails at
    ''' serialization.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="SalesTransactionLineChangesFromSP", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN.LinqModel"),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(Global.ZaltaNex.RALRIREN.STLineChangesFromSP))>  _
    Public Class SalesTransactionLineChangesFromSP
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' NonSerialized keeps the extension data out of formatter-based streams; only the data
        ''' contract serializer fills and writes it.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Unlike most members, this identifier is a plain Integer, so it cannot be Nothing and
        ''' reads 0 when never set or when the element is absent.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private STLFSP_IDField As Integer
        
        ''' <summary>
        ''' Nullable, so Nothing (no value) stays distinct from 0 both in the object and in the XML.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private STHFSP_IDField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TxnLineIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SequentialLineNumberField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ItemRefListIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ItemRefFullNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DescriptionField As String
        
        ''' <summary>
        ''' QuantityOrdered, Rate and LineTotal are stored independently; nothing here derives
        ''' LineTotal, so setting QuantityOrdered to 3 and Rate to 2.50 leaves LineTotal at whatever
        ''' was last assigned rather than 7.50.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private QuantityOrderedField As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RateField As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LineTotalField As System.Nullable(Of Decimal)
        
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
        ''' On read the serializer puts unrecognised elements here, and on write it emits them
        ''' again; the setter neither compares nor notifies.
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
        ''' A DataMember with no Order is written before every member that has one, so this
        ''' identifier always comes first in this contract's XML.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property STLFSP_ID() As Integer
            Get
                Return Me.STLFSP_IDField
            End Get
            Set
                ' Integer.Equals compares values, so assigning 7 twice raises the event once, on
                ' the first change only.
                If (Me.STLFSP_IDField.Equals(value) <> true) Then
                    Me.STLFSP_IDField = value
                    Me.RaisePropertyChanged("STLFSP_ID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The Order values 1 to 18 follow the declaration order, so the XML element order matches
        ''' the property order. The serializer reads elements in this order, and an element that
        ''' arrives out of sequence is not bound to its property, so renumbering must be matched on
        ''' the other side.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=1)>  _
        Public Property STHFSP_ID() As System.Nullable(Of Integer)
            Get
                Return Me.STHFSP_IDField
            End Get
            Set
                ' Nullable Equals treats two Nothing values as equal and a value as unequal to
                ' Nothing: Nothing to Nothing raises nothing, while Nothing to 0 raises the event
                ' because HasValue changes.
                If (Me.STHFSP_IDField.Equals(value) <> true) Then
                    Me.STHFSP_IDField = value
                    Me.RaisePropertyChanged("STHFSP_ID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
        Public Property TxnLineID() As String
            Get
                Return Me.TxnLineIDField
            End Get
            Set
                ' Strings are compared by reference, not by text: two separate string instances
                ' both holding "A1" count as different, so the event fires although the text is
                ' unchanged. Nothing replaced by Nothing raises nothing.
                If (Object.ReferenceEquals(Me.TxnLineIDField, value) <> true) Then
                    Me.TxnLineIDField = value
                    Me.RaisePropertyChanged("TxnLineID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Nullable, so a line can carry no sequence number at all instead of a placeholder 0.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
        Public Property SequentialLineNumber() As System.Nullable(Of Integer)
            Get
                Return Me.SequentialLineNumberField
            End Get
            Set
                If (Me.SequentialLineNumberField.Equals(value) <> true) Then
                    Me.SequentialLineNumberField = value
                    Me.RaisePropertyChanged("SequentialLineNumber")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=7)>  _
        Public Property QuantityOrdered() As System.Nullable(Of Decimal)
            Get
                Return Me.QuantityOrderedField
            End Get
            Set
                ' Decimal.Equals compares numeric value, ignoring scale: replacing 5.0 with 5.00
                ' counts as equal, raises nothing and keeps the stored 5.0 with its original
                ' scale.
                If (Me.QuantityOrderedField.Equals(value) <> true) Then
                    Me.QuantityOrderedField = value
                    Me.RaisePropertyChanged("QuantityOrdered")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)>  _
        Public Property Rate() As System.Nullable(Of Decimal)
            Get
                Return Me.RateField
            End Get
            Set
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
                ' LineTotal is compared and stored like the other amounts, with no cross-check
                ' against Quantity times Rate.
                If (Me.LineTotalField.Equals(value) <> true) Then
                    Me.LineTotalField = value
                    Me.RaisePropertyChanged("LineTotal")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=10)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=11)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=12)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=13)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=14)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=15)>  _
        Public Property StatusFromQB() As String
            Get
                Return Me.StatusFromQBField
            End Get
            Set
                ' Stored as free text with the same reference comparison; no set of allowed values
                ' is enforced here.
                If (Object.ReferenceEquals(Me.StatusFromQBField, value) <> true) Then
                    Me.StatusFromQBField = value
                    Me.RaisePropertyChanged("StatusFromQB")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=16)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=17)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=18)>  _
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
        ''' Visual Basic backs this event with an implicit PropertyChangedEvent field, which
        ''' RaisePropertyChanged reads directly.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Reading the backing delegate once means the null check and the call use the same
            ' handler list; a handler removed by another thread after this line may still be
            ' invoked one more time.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                ' Handlers run synchronously inside the setter, after the field has been updated,
                ' so a handler reading the property sees the new value. An exception thrown by a
                ' handler escapes the setter with the new value already stored.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' One custom field of a line as a name and value pair, plus identifiers. Unlike the line
    ''' class, its STLFSP_ID is nullable, so a custom field record can carry no line identifier at
    ''' all.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="SalesTransactionLineCustomFieldChangesFromSP", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN.LinqModel")>  _
    Public Class SalesTransactionLineCustomFieldChangesFromSP
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Plain Integer like the line's own identifier, so it reads 0 when unset or absent from
        ''' the XML.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private STLCFFSP_IDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private STHFSP_IDField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private STLFSP_IDField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DataExtNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DataExtValueField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatusFromQBField As String
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property STLCFFSP_ID() As Integer
            Get
                Return Me.STLCFFSP_IDField
            End Get
            Set
                If (Me.STLCFFSP_IDField.Equals(value) <> true) Then
                    Me.STLCFFSP_IDField = value
                    Me.RaisePropertyChanged("STLCFFSP_ID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=1)>  _
        Public Property STHFSP_ID() As System.Nullable(Of Integer)
            Get
                Return Me.STHFSP_IDField
            End Get
            Set
                If (Me.STHFSP_IDField.Equals(value) <> true) Then
                    Me.STHFSP_IDField = value
                    Me.RaisePropertyChanged("STHFSP_ID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Nothing here is distinct from 0, and the setter raises the event when switching between
        ''' them.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
        Public Property STLFSP_ID() As System.Nullable(Of Integer)
            Get
                Return Me.STLFSP_IDField
            End Get
            Set
                If (Me.STLFSP_IDField.Equals(value) <> true) Then
                    Me.STLFSP_IDField = value
                    Me.RaisePropertyChanged("STLFSP_ID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
        Public Property DataExtName() As String
            Get
                Return Me.DataExtNameField
            End Get
            Set
                ' The value is kept as raw text whatever kind of data it names; DataExtName and
                ' DataExtValue are compared and notified separately, so changing both raises two
                ' events.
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
        ''' Each root class declares its own copy of this helper because the classes share no common
        ''' base in this file.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' A value type whose contract name and namespace follow the serializer's naming for a generic
    ''' ValueTuple of four strings, so matching on the wire depends on those attribute values rather
    ''' than on this type's members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="ValueTupleOfstringstringstringstring", [Namespace]:="http://schemas.datacontract.org/2004/07/System")>  _
    Public Structure ValueTupleOfstringstringstringstring
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' The backing fields lack OptionalField, so formatter-based deserialization requires all
        ''' four fields to be present in the stream.
        ''' </summary>
        Private Item1Field As String
        
        Private Item2Field As String
        
        Private Item3Field As String
        
        Private Item4Field As String
        
        ''' <summary>
        ''' Being a Structure, assigning it copies every field, including the extension data and the
        ''' event's handler list; a setter called on a copy changes and notifies only that copy.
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
        ''' IsRequired makes deserialization throw when the Item1 element is absent, though a
        ''' Nothing value sent as a nil element is still accepted. With no Order set, the four items
        ''' are written alphabetically, Item1 to Item4.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property Item1() As String
            Get
                Return Me.Item1Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.Item1Field, value) <> true) Then
                    Me.Item1Field = value
                    Me.RaisePropertyChanged("Item1")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property Item2() As String
            Get
                Return Me.Item2Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.Item2Field, value) <> true) Then
                    Me.Item2Field = value
                    Me.RaisePropertyChanged("Item2")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property Item3() As String
            Get
                Return Me.Item3Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.Item3Field, value) <> true) Then
                    Me.Item3Field = value
                    Me.RaisePropertyChanged("Item3")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property Item4() As String
            Get
                Return Me.Item4Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.Item4Field, value) <> true) Then
                    Me.Item4Field = value
                    Me.RaisePropertyChanged("Item4")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Public here, unlike in the classes, so outside code can raise notifications on this
        ''' instance; only handlers attached to this particular copy of the structure are invoked.
        ''' </summary>
        Public Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Structure
    
    ''' <summary>
    ''' Extends the inherited order header with header custom fields and lines; in the XML these two
    ''' come after all inherited members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="SalesOrderInfoFromQB", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
    Public Class SalesOrderInfoFromQB
        Inherits SalesOrderHeaderFromQB
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private HeaderCustomFieldsField As List(Of SalesOrderHeaderCustomFieldFromQB)
        
        ''' <summary>
        ''' Nothing until assigned, like the other list fields, so consumers must check before
        ''' enumerating the lines.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LinesField As List(Of SOLineFromQB)
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property HeaderCustomFields() As List(Of SalesOrderHeaderCustomFieldFromQB)
            Get
                Return Me.HeaderCustomFieldsField
            End Get
            Set
                If (Object.ReferenceEquals(Me.HeaderCustomFieldsField, value) <> true) Then
                    Me.HeaderCustomFieldsField = value
                    Me.RaisePropertyChanged("HeaderCustomFields")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Both list members lack an Order, so the serializer sorts them alphabetically and
        ''' HeaderCustomFields is written before Lines.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Lines() As List(Of SOLineFromQB)
            Get
                Return Me.LinesField
            End Get
            Set
                If (Object.ReferenceEquals(Me.LinesField, value) <> true) Then
                    Me.LinesField = value
                    ' Relies on a RaisePropertyChanged inherited from SalesOrderHeaderFromQB;
                    ' replacing the list notifies, but changes to individual lines raise nothing
                    ' at this level.
                    Me.RaisePropertyChanged("Lines")
                End If
            End Set
        End Property
    End Class
End Namespace
