' Defines serializable records for a purchase order's header custom field values, its lines, and
' each line's custom field values, plus a line subtype that adds a list of those line custom field
' records. Each record is a data contract: the serializer reads and writes the public properties
' marked as data members, and it keeps unrecognized incoming elements in ExtensionData so that
' reading and then writing an object emits them again. Every data-member setter compares the
' incoming value with the stored one. Only when they differ does it store the value and call
' RaisePropertyChanged, so each real change produces one notification to bound listeners. The
' classes share no state, and nothing here joins records by their identifier strings; the only
' object link is the subtype's list.
Option Strict On
Option Explicit On


Namespace ZaltaNex.RALRIREN
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.SerializableAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="PurchaseOrderHeaderCustomFieldFromQB", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN.LinqModel")>  _
    Partial Public Class PurchaseOrderHeaderCustomFieldFromQB
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds the members of an incoming payload that match no data member of this contract, so
        ''' writing the object back emits them unchanged. NonSerialized keeps this field out of the
        ''' [Serializable] formatter path. The data contract serializer reaches it through the
        ''' ExtensionData property instead.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets the [Serializable] formatter accept a stream that lacks this field
        ''' and leaves the field at its default. Every backing field below that carries the
        ''' attribute behaves the same way. For this Integer the default is 0, so CompanyID reads 0
        ''' when the value was absent rather than failing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer
        
        ''' <summary>
        ''' An absent string member leaves this at Nothing, so code that reads
        ''' PurchaseOrderHeaderTxnID must handle Nothing as well as empty text.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PurchaseOrderHeaderTxnIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DataExtNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DataExtTypeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DataExtValueField As String
        
        ''' <summary>
        ''' This field is declared ahead of CreatedDT, but the order on the wire comes from the
        ''' Order values on the properties (DeletedDT 5, CreatedDT 6), not from the order of field
        ''' declarations. Nothing is a valid state for this nullable date.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeletedDTField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' CreatedDT is not nullable, so an absent element leaves it at Date.MinValue rather than
        ''' Nothing. Code that needs to detect a missing creation time must compare against
        ''' MinValue; a HasValue test is not available here.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedDTField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedDTField As Date
        
        ''' <summary>
        ''' CreatedInCISMDT and ModifiedInCISMDT are nullable like DeletedDT, so an absent value
        ''' reads back as Nothing. CreatedDT and ModifiedDT instead fall back to Date.MinValue.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedInCISMDTField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedInCISMDTField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Implements IExtensibleDataObject. The setter stores the value without comparing it or
        ''' raising a notification, so assigning ExtensionData never reaches PropertyChanged
        ''' listeners. Browsable(False) hides the property from property grids.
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
        ''' No Order is given, so the serializer writes this member in the first group,
        ''' alphabetically among the unordered members. The resulting sequence is CompanyID, then
        ''' PurchaseOrderHeaderTxnID, followed by the ordered members from 2 upward.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CompanyID() As Integer
            Get
                Return Me.CompanyIDField
            End Get
            Set
                ' Integer.Equals compares by value. Setting 5 over a stored 5 changes nothing and
                ' raises no event, while setting 5 over 7 stores the value and notifies. Writing
                ' "<> true" here has the same effect as Not.
                If (Me.CompanyIDField.Equals(value) <> true) Then
                    Me.CompanyIDField = value
                    ' The event carries the property name as a literal string. If the property is
                    ' renamed and this string is not updated, listeners that filter by name stop
                    ' matching.
                    Me.RaisePropertyChanged("CompanyID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property PurchaseOrderHeaderTxnID() As String
            Get
                Return Me.PurchaseOrderHeaderTxnIDField
            End Get
            Set
                ' For strings the guard is reference identity, not text equality. A different
                ' String instance holding the same characters counts as a change and raises
                ' PropertyChanged. Assigning the very same instance, or Nothing over Nothing,
                ' raises nothing.
                If (Object.ReferenceEquals(Me.PurchaseOrderHeaderTxnIDField, value) <> true) Then
                    Me.PurchaseOrderHeaderTxnIDField = value
                    Me.RaisePropertyChanged("PurchaseOrderHeaderTxnID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order:=2 places this member after the two unordered members. Ordered members are written
        ''' in ascending Order, so renumbering any of them changes the element sequence that the
        ''' peer of this contract reads.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
        Public Property DataExtType() As String
            Get
                Return Me.DataExtTypeField
            End Get
            Set
                ' DataExtType is stored as given, and nothing in this class checks it against
                ' DataExtValue.
                If (Object.ReferenceEquals(Me.DataExtTypeField, value) <> true) Then
                    Me.DataExtTypeField = value
                    Me.RaisePropertyChanged("DataExtType")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The value stays a string whatever DataExtType says; no parsing or conversion happens on
        ''' get or set.
        ''' </summary>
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
        Public Property DeletedDT() As System.Nullable(Of Date)
            Get
                Return Me.DeletedDTField
            End Get
            Set
                ' Nullable.Equals treats two Nothings as equal and treats a value against Nothing
                ' as different. Clearing a set date therefore raises one event, and clearing it
                ' again raises none.
                If (Me.DeletedDTField.Equals(value) <> true) Then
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
                ' DateTime.Equals compares ticks only. A value for the same instant with a
                ' different Kind counts as unchanged, so the stored value and its Kind are kept
                ' and no event fires.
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
        
        ''' <summary>
        ''' Order 9 is the last member of this contract. A member added later with a higher Order
        ''' would be written after it.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=9)>  _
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
        ''' Visual Basic stores the subscribers in a hidden field named PropertyChangedEvent, which
        ''' RaisePropertyChanged reads directly instead of going through the event.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected so that a derived type can notify through the same event. Setters call it only
        ''' after the backing field is updated, so a handler that reads the property back sees the
        ''' new value.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The delegate is copied to a local before the check. If the last handler unsubscribes
            ' on another thread between the Nothing test and the call, the local copy still holds
            ' a callable delegate and the call does not throw.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' Not has lower precedence than Is, so this reads as "propertyChanged IsNot Nothing".
            ' With no subscribers the change is stored silently.
            If (Not (propertyChanged) Is Nothing) Then
                ' Handlers run synchronously on the thread that called the setter and receive this
                ' instance as sender. An exception from a handler propagates out of the setter
                ' after the field has already been changed.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.SerializableAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="POLineFromQB", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
    Partial Public Class POLineFromQB
        Inherits PurchaseOrderLineFromQB
        
        ''' <summary>
        ''' POLineFromQB extends the line record with that line's custom field records. Its contract
        ''' sits in a different XML namespace from its base, and the serializer writes all inherited
        ''' members, in the base's order, before this one. The KnownType attribute on
        ''' PurchaseOrderLineFromQB lets an instance of this subtype be written or read wherever the
        ''' base type is declared. The backing field holds the list reference exactly as assigned.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LineCustomFieldsField As System.Collections.Generic.List(Of PurchaseOrderLineCustomFieldFromQB)
        
        ''' <summary>
        ''' This is the only member of this contract and has no Order, so on the wire it follows
        ''' every inherited member.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property LineCustomFields() As System.Collections.Generic.List(Of PurchaseOrderLineCustomFieldFromQB)
            Get
                Return Me.LineCustomFieldsField
            End Get
            Set
                ' Only replacing the list instance raises PropertyChanged. Add, Remove or Clear on
                ' the current list changes its contents with no notification, and Nothing is
                ' accepted and stored. RaisePropertyChanged is the protected base method, so
                ' subscribers to the base's event also receive "LineCustomFields".
                If (Object.ReferenceEquals(Me.LineCustomFieldsField, value) <> true) Then
                    Me.LineCustomFieldsField = value
                    Me.RaisePropertyChanged("LineCustomFields")
                End If
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.SerializableAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="PurchaseOrderLineFromQB", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN.LinqModel"),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(POLineFromQB))>  _
    Partial Public Class PurchaseOrderLineFromQB
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Base line record. For a POLineFromQB instance, this single field declared here also
        ''' holds that subtype's unrecognized elements, because the subtype inherits the
        ''' ExtensionData implementation rather than declaring its own.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer
        
        ''' <summary>
        ''' TxnHeaderID and TxnLineID are plain strings, and nothing in this class checks them
        ''' against any header record.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TxnHeaderIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TxnLineIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedDTField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedDTField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeletedDTField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedInCISMDTField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedInCISMDTField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' LineNumber is text, so sorting by it is lexical: "10" sorts before "2".
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LineNumberField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ItemRefListIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ItemRefFullNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VendorPartNumberField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DescriptionField As String
        
        ''' <summary>
        ''' QuantityOrdered, QuantityReceived, Rate and LineTotal are independent nullable decimals.
        ''' No property computes LineTotal from Rate and a quantity, and none checks them against
        ''' each other.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private QuantityOrderedField As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private QuantityReceivedField As System.Nullable(Of Decimal)
        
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
        
        ''' <summary>
        ''' IsManuallyClosed is a String, not a Boolean. This class stores whatever text arrives and
        ''' performs no conversion.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IsManuallyClosedField As String
        
        ''' <summary>
        ''' ItemType and LineType are also free text, with no fixed set of allowed values enforced
        ''' here.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ItemTypeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LineTypeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ClassListIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ClassFullNameField As String
        
        ''' <summary>
        ''' GroupDetailSeqNo and POLineSeqNo are nullable integers, so Nothing is distinct from 0.
        ''' Setting 0 over Nothing raises an event.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private GroupDetailSeqNoField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private POLineSeqNoField As System.Nullable(Of Integer)
        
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
        ''' The unordered members here are CompanyID, TxnHeaderID and TxnLineID, written
        ''' alphabetically in that sequence before CreatedDT at Order 3.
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
        Public Property TxnLineID() As String
            Get
                Return Me.TxnLineIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TxnLineIDField, value) <> true) Then
                    Me.TxnLineIDField = value
                    Me.RaisePropertyChanged("TxnLineID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' This record orders its timestamps CreatedDT 3, ModifiedDT 4, DeletedDT 5. The two custom
        ''' field records place DeletedDT before CreatedDT, so records of similar shape do not share
        ''' an element order.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=7)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)>  _
        Public Property LineNumber() As String
            Get
                Return Me.LineNumberField
            End Get
            Set
                If (Object.ReferenceEquals(Me.LineNumberField, value) <> true) Then
                    Me.LineNumberField = value
                    Me.RaisePropertyChanged("LineNumber")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=9)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=10)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=11)>  _
        Public Property VendorPartNumber() As String
            Get
                Return Me.VendorPartNumberField
            End Get
            Set
                If (Object.ReferenceEquals(Me.VendorPartNumberField, value) <> true) Then
                    Me.VendorPartNumberField = value
                    Me.RaisePropertyChanged("VendorPartNumber")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=12)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=13)>  _
        Public Property QuantityOrdered() As System.Nullable(Of Decimal)
            Get
                Return Me.QuantityOrderedField
            End Get
            Set
                ' Decimal equality is numeric and ignores scale. With 1.0 stored, assigning 1.00
                ' compares equal, so no event fires and the stored value keeps scale 1, which is
                ' what later formatting shows.
                If (Me.QuantityOrderedField.Equals(value) <> true) Then
                    Me.QuantityOrderedField = value
                    Me.RaisePropertyChanged("QuantityOrdered")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=14)>  _
        Public Property QuantityReceived() As System.Nullable(Of Decimal)
            Get
                Return Me.QuantityReceivedField
            End Get
            Set
                If (Me.QuantityReceivedField.Equals(value) <> true) Then
                    Me.QuantityReceivedField = value
                    Me.RaisePropertyChanged("QuantityReceived")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=15)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=16)>  _
        Public Property LineTotal() As System.Nullable(Of Decimal)
            Get
                Return Me.LineTotalField
            End Get
            Set
                ' Like the other decimals, a LineTotal of Nothing means no value. Setting 0 over
                ' Nothing compares unequal and notifies.
                If (Me.LineTotalField.Equals(value) <> true) Then
                    Me.LineTotalField = value
                    Me.RaisePropertyChanged("LineTotal")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=17)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=18)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=19)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=20)>  _
        Public Property IsManuallyClosed() As String
            Get
                Return Me.IsManuallyClosedField
            End Get
            Set
                If (Object.ReferenceEquals(Me.IsManuallyClosedField, value) <> true) Then
                    Me.IsManuallyClosedField = value
                    Me.RaisePropertyChanged("IsManuallyClosed")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=21)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=22)>  _
        Public Property LineType() As String
            Get
                Return Me.LineTypeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.LineTypeField, value) <> true) Then
                    Me.LineTypeField = value
                    Me.RaisePropertyChanged("LineType")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=23)>  _
        Public Property ClassListID() As String
            Get
                Return Me.ClassListIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ClassListIDField, value) <> true) Then
                    Me.ClassListIDField = value
                    Me.RaisePropertyChanged("ClassListID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=24)>  _
        Public Property ClassFullName() As String
            Get
                Return Me.ClassFullNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ClassFullNameField, value) <> true) Then
                    Me.ClassFullNameField = value
                    Me.RaisePropertyChanged("ClassFullName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=25)>  _
        Public Property GroupDetailSeqNo() As System.Nullable(Of Integer)
            Get
                Return Me.GroupDetailSeqNoField
            End Get
            Set
                If (Me.GroupDetailSeqNoField.Equals(value) <> true) Then
                    Me.GroupDetailSeqNoField = value
                    Me.RaisePropertyChanged("GroupDetailSeqNo")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 26 makes this the last member of the base contract. POLineFromQB's
        ''' LineCustomFields follows it on the wire.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=26)>  _
        Public Property POLineSeqNo() As System.Nullable(Of Integer)
            Get
                Return Me.POLineSeqNoField
            End Get
            Set
                If (Me.POLineSeqNoField.Equals(value) <> true) Then
                    Me.POLineSeqNoField = value
                    Me.RaisePropertyChanged("POLineSeqNo")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' This class declares its own event, separate from the header record's event. Subscribers
        ''' on one record hear nothing about the others.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same pattern as the header record's helper. POLineFromQB's setter reaches it because it
        ''' is Protected.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The local copy guards the check-then-call sequence against a concurrent unsubscribe,
            ' as in the header record.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.SerializableAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="PurchaseOrderLineCustomFieldFromQB", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN.LinqModel")>  _
    Partial Public Class PurchaseOrderLineCustomFieldFromQB
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Custom field record for one line. It carries both the header and line identifiers of
        ''' that line as strings, and it has the same round-trip store for unrecognized elements as
        ''' the other records.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PurchaseOrderLineTxnHeaderIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PurchaseOrderLineTxnLineIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DataExtNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DataExtTypeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DataExtValueField As String
        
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
        ''' Unordered members are written first, alphabetically: CompanyID,
        ''' PurchaseOrderLineTxnHeaderID, PurchaseOrderLineTxnLineID. The ordered members then start
        ''' at 3.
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
        Public Property PurchaseOrderLineTxnHeaderID() As String
            Get
                Return Me.PurchaseOrderLineTxnHeaderIDField
            End Get
            Set
                ' Reference comparison again: an equal string from a new instance, such as one
                ' read back from a database or parsed from XML, still raises PropertyChanged.
                If (Object.ReferenceEquals(Me.PurchaseOrderLineTxnHeaderIDField, value) <> true) Then
                    Me.PurchaseOrderLineTxnHeaderIDField = value
                    Me.RaisePropertyChanged("PurchaseOrderLineTxnHeaderID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property PurchaseOrderLineTxnLineID() As String
            Get
                Return Me.PurchaseOrderLineTxnLineIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PurchaseOrderLineTxnLineIDField, value) <> true) Then
                    Me.PurchaseOrderLineTxnLineIDField = value
                    Me.RaisePropertyChanged("PurchaseOrderLineTxnLineID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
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
        
        ''' <summary>
        ''' This record places DeletedDT before CreatedDT (6 then 7). That is the header custom
        ''' field record's sequence shifted by one, not the line record's sequence.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=7)>  _
        Public Property CreatedDT() As Date
            Get
                Return Me.CreatedDTField
            End Get
            Set
                ' Equal ticks with a different Kind leave CreatedDT unchanged here too, as in the
                ' other two records.
                If (Me.CreatedDTField.Equals(value) <> true) Then
                    Me.CreatedDTField = value
                    Me.RaisePropertyChanged("CreatedDT")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=9)>  _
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
        ''' Order 10 is the last member of this contract.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=10)>  _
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
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Each record has its own event and subscribers. A handler on a POLineFromQB is not told
        ''' when a record inside its LineCustomFields list changes; those records must be subscribed
        ''' to individually.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                ' The sender passed to handlers is this custom field record, not the line whose
                ' list holds it.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
End Namespace
