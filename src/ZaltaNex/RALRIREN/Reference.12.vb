' Defines data-contract types for a sales order header custom field and for sales order lines,
' including a derived line that carries an optional list of line custom fields, for exchange
' through the DataContractSerializer. SalesOrderHeaderCustomFieldFromQB and SalesOrderLineFromQB
' are standalone contracts. SOLineFromQB extends the line contract and is registered on it as a
' known type, so a reader that expects a base line can accept the derived one. Each property
' stores into a private backing field and raises PropertyChanged only when its setter sees a
' change, so listeners stay in step with edits. Every class keeps unrecognised XML in
' ExtensionData, so that data survives a read-modify-write round trip.
Option Strict On
Option Explicit On


Namespace ZaltaNex.RALRIREN
    
    ''' <summary>
    ''' Holds one custom field attached to a sales order header: the owning company, the header
    ''' transaction identifier, the field's name, type and value, and timestamps. The type and value
    ''' are plain strings stored as given; nothing here parses or checks them against each other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="SalesOrderHeaderCustomFieldFromQB", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN.LinqModel")>  _
    Public Class SalesOrderHeaderCustomFieldFromQB
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Receives XML elements that the DataContractSerializer could not bind to a member, such
        ''' as unknown names or known names arriving out of sequence, and writes them back on the
        ''' next serialization. NonSerialized keeps this field out of the binary formatter path that
        ''' SerializableAttribute enables, so that path stores only the named fields.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets the binary formatter accept a stream that lacks this field. The field
        ''' is then left at its default: 0 here, Nothing for the strings and nullable dates, and
        ''' Date.MinValue for CreatedDT and ModifiedDT.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SalesOrderHeaderTxnIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DataExtNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DataExtTypeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DataExtValueField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeletedDTField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Unlike the nullable dates around it, this one is a plain Date, so an absent or unset
        ''' value reads as Date.MinValue rather than Nothing, and a reader cannot tell that case
        ''' apart from a real minimum date.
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
        ''' Exposes the extension store to the serializer through IExtensibleDataObject. It is
        ''' hidden from property grids and raises no change event, because it is not one of the
        ''' contract's data members. Assigning Nothing discards any preserved unknown elements.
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
        ''' Members with no Order are written first, in alphabetical order, so CompanyID and then
        ''' SalesOrderHeaderTxnID precede DataExtName at Order 2. The serializer reads elements in
        ''' this same sequence, so renaming a member or changing an Order value alters the layout
        ''' that peers expect. An element that arrives out of sequence is not bound to its property.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CompanyID() As Integer
            Get
                Return Me.CompanyIDField
            End Get
            Set
                ' Integer.Equals compares values. Assigning 5 over 5 leaves the field as it is and
                ' raises nothing, while 5 over 7 assigns first and raises afterwards, so handlers
                ' read the new value.
                If (Me.CompanyIDField.Equals(value) <> true) Then
                    Me.CompanyIDField = value
                    Me.RaisePropertyChanged("CompanyID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SalesOrderHeaderTxnID() As String
            Get
                Return Me.SalesOrderHeaderTxnIDField
            End Get
            Set
                ' Strings are compared by reference, not by content. A different string instance
                ' with the same text still counts as a change and raises the event. Assigning the
                ' very same instance, or Nothing over Nothing, does not.
                If (Object.ReferenceEquals(Me.SalesOrderHeaderTxnIDField, value) <> true) Then
                    Me.SalesOrderHeaderTxnIDField = value
                    Me.RaisePropertyChanged("SalesOrderHeaderTxnID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order values only need to rise. Gaps, and starting at 2, do nothing beyond placing this
        ''' member after the unordered ones and before Order 3.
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
                If (Object.ReferenceEquals(Me.DataExtTypeField, value) <> true) Then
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
                ' Nullable.Equals treats two empty values as equal and an empty value as unequal
                ' to any date. So Nothing over Nothing raises nothing, while setting a date over
                ' Nothing, or clearing a set date to Nothing, raises DeletedDT once.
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
                ' Date.Equals compares ticks and ignores Kind. A value with the same ticks but a
                ' different Kind, for example 10:00 Utc over 10:00 Local, counts as no change: the
                ' field keeps its old Kind and no event is raised.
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
        ''' Raised only through RaisePropertyChanged. When no handler is attached, RaiseEvent does
        ''' nothing, so setters stay cheap when no one is listening.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Raises PropertyChanged synchronously, on the setter's thread, with this object as sender
        ''' and the property name as a plain string. Each setter passes its exact property name. A
        ''' misspelt name would leave listeners filtering on that property unnotified.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Extends a sales order line with its line custom fields. Its contract sits in a different XML
    ''' namespace from its base. The serializer writes the inherited members first, in the base's
    ''' order and namespace, and then LineCustomFields. The setter calls the base class's protected
    ''' RaisePropertyChanged, so listeners use the single PropertyChanged event inherited from
    ''' SalesOrderLineFromQB.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="SOLineFromQB", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
    Public Class SOLineFromQB
        Inherits SalesOrderLineFromQB
        
        ''' <summary>
        ''' Stays Nothing until it is assigned or read from XML that contains the element. A line
        ''' deserialized without LineCustomFields holds Nothing, not an empty list, so readers must
        ''' check for Nothing before iterating.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LineCustomFieldsField As System.Collections.Generic.List(Of SalesOrderLineCustomFieldFromQB)
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property LineCustomFields() As System.Collections.Generic.List(Of SalesOrderLineCustomFieldFromQB)
            Get
                Return Me.LineCustomFieldsField
            End Get
            Set
                ' The list is compared by reference. Adding, removing or editing items inside the
                ' current list raises no PropertyChanged; only assigning a different instance, or
                ' Nothing, does. The getter returns the stored list itself, so callers change the
                ' same instance that this object serializes.
                If (Object.ReferenceEquals(Me.LineCustomFieldsField, value) <> true) Then
                    Me.LineCustomFieldsField = value
                    Me.RaisePropertyChanged("LineCustomFields")
                End If
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Carries one sales order line: item reference, description, quantities, rate and total, unit
    ''' of measure, class, grouping and sequence data, and timestamps. KnownType(SOLineFromQB) lets
    ''' the DataContractSerializer accept an SOLineFromQB wherever this base type is declared. It
    ''' reads the subclass from the xsi:type marker and returns a subclass instance.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="SalesOrderLineFromQB", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN.LinqModel"),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(SOLineFromQB))>  _
    Public Class SalesOrderLineFromQB
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Keeps unmapped XML for round trips, as in the header custom field class, and is likewise
        ''' skipped by binary formatter serialization.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Each OptionalField lets a binary stream without that field deserialize. The field is
        ''' left at its type's default, for example 0 for CompanyID and Nothing for the nullable
        ''' quantities and flags.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer
        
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
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ItemRefListIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ItemRefFullNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DescriptionField As String
        
        ''' <summary>
        ''' Quantities, rates, total and percent are Nullable(Of Decimal), so an unset value stays
        ''' Nothing and is distinct from 0. VB arithmetic on these yields Nothing when either
        ''' operand is Nothing. LineTotal is stored as supplied; this class does not compute it from
        ''' Rate and QuantityOrdered.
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
        Private ItemTypeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LineTypeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PrintItemsInGroupField As System.Nullable(Of Boolean)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private InvoiceLineSeqNoField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private GroupDetailSeqNoField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RatePercentField As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ClassListIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ClassFullNameField As String
        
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
        ''' CompanyID, TxnHeaderID and TxnLineID have no Order, so they serialize first,
        ''' alphabetically, before CreatedDT at Order 3. In SOLineFromQB, LineCustomFields comes
        ''' after all of these.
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
        ''' CreatedDT and ModifiedDT are plain Dates that default to Date.MinValue when absent,
        ''' while DeletedDT and the CISM dates can be Nothing. A line with no DeletedDT therefore
        ''' has a null date, not a minimum date.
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
        
        ''' <summary>
        ''' The list ID and full name are independent fields. Setting one neither updates nor checks
        ''' the other, and each raises its own event. The UOM set and class ID and name pairs below
        ''' behave the same way.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=9)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=10)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=11)>  _
        Public Property QuantityOrdered() As System.Nullable(Of Decimal)
            Get
                Return Me.QuantityOrderedField
            End Get
            Set
                ' Decimal.Equals compares numeric value, not scale. Setting 2.50 over 2.5 is no
                ' change: the field keeps 2.5 and its serialized text stays 2.5. Setting 0 over
                ' Nothing is a change and raises the event, because an empty Nullable is unequal
                ' to every value.
                If (Me.QuantityOrderedField.Equals(value) <> true) Then
                    Me.QuantityOrderedField = value
                    Me.RaisePropertyChanged("QuantityOrdered")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=12)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=13)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=14)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=15)>  _
        Public Property IsManuallyClosed() As System.Nullable(Of Boolean)
            Get
                Return Me.IsManuallyClosedField
            End Get
            Set
                ' IsManuallyClosed has three states: Nothing, False and True. Moving between any
                ' two of them raises the event, since Nothing does not equal False.
                If (Me.IsManuallyClosedField.Equals(value) <> true) Then
                    Me.IsManuallyClosedField = value
                    Me.RaisePropertyChanged("IsManuallyClosed")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=16)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=17)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=18)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=19)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=20)>  _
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
        Public Property PrintItemsInGroup() As System.Nullable(Of Boolean)
            Get
                Return Me.PrintItemsInGroupField
            End Get
            Set
                If (Me.PrintItemsInGroupField.Equals(value) <> true) Then
                    Me.PrintItemsInGroupField = value
                    Me.RaisePropertyChanged("PrintItemsInGroup")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Sequence numbers are stored as supplied. Nothing here checks that they are positive,
        ''' unique or contiguous across the lines of one order.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=24)>  _
        Public Property InvoiceLineSeqNo() As System.Nullable(Of Integer)
            Get
                Return Me.InvoiceLineSeqNoField
            End Get
            Set
                If (Me.InvoiceLineSeqNoField.Equals(value) <> true) Then
                    Me.InvoiceLineSeqNoField = value
                    Me.RaisePropertyChanged("InvoiceLineSeqNo")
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=26)>  _
        Public Property RatePercent() As System.Nullable(Of Decimal)
            Get
                Return Me.RatePercentField
            End Get
            Set
                If (Me.RatePercentField.Equals(value) <> true) Then
                    Me.RatePercentField = value
                    Me.RaisePropertyChanged("RatePercent")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=27)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=28)>  _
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
        
        ''' <summary>
        ''' When the object is an SOLineFromQB, handlers attached here hear about both base-line
        ''' changes and LineCustomFields changes, because the subclass declares no event of its own.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected rather than Private, so that SOLineFromQB's setter can raise this event. In VB
        ''' only the declaring class can use RaiseEvent on an event, so the subclass must go through
        ''' this method.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
