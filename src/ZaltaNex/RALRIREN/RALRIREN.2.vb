' Defines serializable records for sales transaction data: a header custom field, a transaction
' line, a line custom field, and a line subtype whose LineCustomFields list holds line
' custom-field records, so a line and its custom fields travel as one object graph. Each type
' keeps its values in private fields behind properties. Every data-member setter compares the
' incoming value with the stored one. Only on a difference does it store the value and call the
' class's RaisePropertyChanged, which fires PropertyChanged for bound listeners. Elements that
' have no member are kept in ExtensionData and written back out when the object is serialized
' again. Element order on the wire comes from the Order values on DataMember, not from declaration
' order.
Option Strict On
Option Explicit On


Namespace ZaltaNex.RALRIREN

    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="SalesTransactionHeaderCustomFieldFromQB", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN.LinqModel"),  _
     System.SerializableAttribute()>  _
    Partial Public Class SalesTransactionHeaderCustomFieldFromQB
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Holds elements the DataContractSerializer read but had no member for, reached through
        ''' the ExtensionData property. NonSerialized keeps it out of the Serializable-based
        ''' formatters, so a binary copy of the object drops those unknown elements.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject

        ''' <summary>
        ''' OptionalField lets the Serializable-based formatters read a stream that lacks this field
        ''' without throwing, and the member keeps its default (0 here). Every backing field below
        ''' carries the same attribute, with the same effect.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SalesTransactionHeaderTxnIDField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DataExtNameField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DataExtTypeField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DataExtValueField As String

        ''' <summary>
        ''' Nullable, so a record with no deletion time carries Nothing. CreatedDT and ModifiedDT
        ''' below are plain Date and hold the type's default value when never set.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeletedDTField As System.Nullable(Of Date)

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedDTField As Date

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedDTField As Date

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedInCISMDTField As System.Nullable(Of Date)

        ''' <summary>
        ''' Kept apart from ModifiedDT. No setter copies one into the other, so the two can hold
        ''' different values.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedInCISMDTField As System.Nullable(Of Date)

        ''' <summary>
        ''' Browsable(False) hides this bag from property grids. The setter assigns without
        ''' comparing or raising PropertyChanged, so replacing it notifies no listener.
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
        ''' No Order is given, so this member and SalesTransactionHeaderTxnID come first,
        ''' alphabetically. The full element sequence is CompanyID, SalesTransactionHeaderTxnID,
        ''' DataExtName (2), DataExtType, DataExtValue, DeletedDT, CreatedDT, ModifiedDT,
        ''' CreatedInCISMDT, ModifiedInCISMDT (9).
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CompanyID() As Integer
            Get
                Return Me.CompanyIDField
            End Get
            Set
                ' Integer.Equals compares by value. Setting 5 over a stored 5 does nothing, while
                ' setting 6 stores it and raises one PropertyChanged named CompanyID.
                If (Me.CompanyIDField.Equals(value) <> true) Then
                    Me.CompanyIDField = value
                    ' Raised after the store, so a handler that reads CompanyID during the event
                    ' already sees the new value.
                    Me.RaisePropertyChanged("CompanyID")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SalesTransactionHeaderTxnID() As String
            Get
                Return Me.SalesTransactionHeaderTxnIDField
            End Get
            Set
                ' Strings are compared by reference, not content. A different String instance with
                ' the same characters still counts as a change and raises the event. Assigning the
                ' same instance, or Nothing over Nothing, raises nothing.
                If (Object.ReferenceEquals(Me.SalesTransactionHeaderTxnIDField, value) <> true) Then
                    Me.SalesTransactionHeaderTxnIDField = value
                    Me.RaisePropertyChanged("SalesTransactionHeaderTxnID")
                End If
            End Set
        End Property

        ''' <summary>
        ''' The DataContractSerializer reads elements in this Order sequence. If an Order changes
        ''' here but not on the other side, an incoming element can arrive out of sequence and not
        ''' be bound to its member.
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
                ' Held as text whatever DataExtType says. Nothing here parses the value or checks
                ' it against the type name.
                If (Object.ReferenceEquals(Me.DataExtValueField, value) <> true) Then
                    Me.DataExtValueField = value
                    Me.RaisePropertyChanged("DataExtValue")
                End If
            End Set
        End Property

        ''' <summary>
        ''' In this contract DeletedDT takes Order 5, ahead of CreatedDT at 6. The line contract
        ''' places DeletedDT after both, so each class's own Order values fix its position.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
        Public Property DeletedDT() As System.Nullable(Of Date)
            Get
                Return Me.DeletedDTField
            End Get
            Set
                ' Nullable(Of Date).Equals treats two empty values as equal and an empty value as
                ' unequal to any date. Clearing an already empty DeletedDT raises nothing, while
                ' clearing a set one raises DeletedDT once.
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
                ' Date.Equals compares tick counts and ignores Kind. A value with the same ticks
                ' but a different Kind counts as unchanged, is not stored, and the old Kind stays.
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
        ''' Listeners attach here. VB keeps the handler list in the hidden PropertyChangedEvent
        ''' field that RaisePropertyChanged reads.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Called by every data-member setter after it stores a changed value. It is protected, so
        ''' a derived class can raise the event for its own properties.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The delegate is copied to a local first. A handler removed on another thread between
            ' the check and the call then cannot turn the call into a NullReferenceException.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' With no listeners the field is Nothing and the call is skipped, so setters work with
            ' nothing attached.
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class

    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="STLineFromQB", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN"),  _
     System.SerializableAttribute()>  _
    Partial Public Class STLineFromQB
        Inherits SalesTransactionLineFromQB

        ''' <summary>
        ''' Line contract that carries its custom fields. Its contract namespace ends in RALRIREN, while
        ''' its base's ends in RALRIREN.LinqModel, and both must match the service's. Base members are
        ''' serialized before LineCustomFields.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LineCustomFieldsField As System.Collections.Generic.List(Of SalesTransactionLineCustomFieldFromQB)

        ''' <summary>
        ''' Defaults to Nothing, so callers must check before iterating. Replacing the list raises
        ''' LineCustomFields. Add, Remove or edits to items inside the current list raise nothing
        ''' from this class.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property LineCustomFields() As System.Collections.Generic.List(Of SalesTransactionLineCustomFieldFromQB)
            Get
                Return Me.LineCustomFieldsField
            End Get
            Set
                ' Lists compare by reference. Assigning a new list holding the same items raises
                ' the event, while re-assigning the same list object does not.
                If (Object.ReferenceEquals(Me.LineCustomFieldsField, value) <> true) Then
                    Me.LineCustomFieldsField = value
                    ' Calls the base class's protected method, so this notification goes out
                    ' through the same PropertyChanged event the base properties use.
                    Me.RaisePropertyChanged("LineCustomFields")
                End If
            End Set
        End Property
    End Class

    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="SalesTransactionLineFromQB", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN.LinqModel"),  _
     System.SerializableAttribute(),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(STLineFromQB))>  _
    Partial Public Class SalesTransactionLineFromQB
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' The KnownType on this class lets the serializer accept an STLineFromQB wherever this
        ''' base type is declared. Without it, a derived line sent in place of a base one fails to
        ''' deserialize. For a derived instance, LineCustomFields is a known member and does not
        ''' land in this bag.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer

        ''' <summary>
        ''' TxnHeaderID and TxnLineID are plain strings. Nothing here checks their format, emptiness
        ''' or uniqueness across lines.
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

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ItemRefListIDField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ItemRefFullNameField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DescriptionField As String

        ''' <summary>
        ''' QuantitySold, Rate and LineTotal are separate nullable decimals. Nothing here derives
        ''' LineTotal from the other two: a line with quantity 2 and rate 5 keeps whatever LineTotal
        ''' was set, even Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private QuantitySoldField As System.Nullable(Of Decimal)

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

        ''' <summary>
        ''' ItemType and LineType are free text. No set of allowed values is checked, so any string,
        ''' empty or Nothing is stored.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ItemTypeField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LineTypeField As String

        ''' <summary>
        ''' Three states: True, False or Nothing. Equals treats Nothing as unequal to False, so
        ''' moving from Nothing to False raises an event.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PrintItemsInGroupField As System.Nullable(Of Boolean)

        ''' <summary>
        ''' Neither sequence number is range- or uniqueness-checked, so 0, negatives or duplicates
        ''' across lines are stored as given.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private InvoiceLineSeqNoField As System.Nullable(Of Integer)

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private GroupDetailSeqNoField As System.Nullable(Of Integer)

        ''' <summary>
        ''' Kept apart from Rate. No setter relates the two, so both may be set, either, or neither.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RatePercentField As System.Nullable(Of Decimal)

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
        ''' CompanyID, TxnHeaderID and TxnLineID carry no Order, so they lead alphabetically.
        ''' CreatedDT follows at Order 3 and the rest run through RatePercent at Order 24.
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
        ''' Here CreatedDT, ModifiedDT and DeletedDT take Orders 3, 4 and 5, matching declaration
        ''' order, unlike the header custom field, where DeletedDT comes first.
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
        Public Property QuantitySold() As System.Nullable(Of Decimal)
            Get
                Return Me.QuantitySoldField
            End Get
            Set
                ' Nullable(Of Decimal).Equals compares numeric value, so 1.0 and 1.00 are equal. A
                ' stored 1.0 is kept when 1.00 arrives, no event is raised, and the stored scale
                ' does not change.
                If (Me.QuantitySoldField.Equals(value) <> true) Then
                    Me.QuantitySoldField = value
                    Me.RaisePropertyChanged("QuantitySold")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=12)>  _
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

        <System.Runtime.Serialization.DataMemberAttribute(Order:=13)>  _
        Public Property LineTotal() As System.Nullable(Of Decimal)
            Get
                Return Me.LineTotalField
            End Get
            Set
                ' Setting Nothing over a stored 12.50 counts as a change: it stores Nothing and
                ' raises LineTotal once.
                If (Me.LineTotalField.Equals(value) <> true) Then
                    Me.LineTotalField = value
                    Me.RaisePropertyChanged("LineTotal")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=14)>  _
        Public Property Other1() As String
            Get
                Return Me.Other1Field
            End Get
            Set
                ' Other1 and Other2 are unconstrained text, stored as given with the same
                ' reference comparison as other strings.
                If (Object.ReferenceEquals(Me.Other1Field, value) <> true) Then
                    Me.Other1Field = value
                    Me.RaisePropertyChanged("Other1")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=15)>  _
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

        <System.Runtime.Serialization.DataMemberAttribute(Order:=16)>  _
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

        ''' <summary>
        ''' UOMSetListID and UOMSetFullName are stored independently of UOM. Nothing here checks
        ''' that the unit belongs to the named set.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=17)>  _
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

        <System.Runtime.Serialization.DataMemberAttribute(Order:=18)>  _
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

        <System.Runtime.Serialization.DataMemberAttribute(Order:=19)>  _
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

        <System.Runtime.Serialization.DataMemberAttribute(Order:=20)>  _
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

        <System.Runtime.Serialization.DataMemberAttribute(Order:=21)>  _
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
        ''' Nullable, so a line with no sequence number carries Nothing. Code sorting lines by this
        ''' value must decide where those lines go.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=22)>  _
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

        <System.Runtime.Serialization.DataMemberAttribute(Order:=23)>  _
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

        <System.Runtime.Serialization.DataMemberAttribute(Order:=24)>  _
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

        ''' <summary>
        ''' The one event for every property of a line. For an STLineFromQB instance, it also
        ''' carries LineCustomFields changes.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Protected so the LineCustomFields setter in STLineFromQB can call it. The same
        ''' local-copy and Nothing check as in the other contracts guard the call.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class

    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="SalesTransactionLineCustomFieldFromQB", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN.LinqModel"),  _
     System.SerializableAttribute()>  _
    Partial Public Class SalesTransactionLineCustomFieldFromQB
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Has the same role as in the other two contracts: it holds unknown elements for
        ''' round-tripping through the DataContractSerializer, and binary formatters skip it.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer

        ''' <summary>
        ''' This pair of strings is the only link from a custom field to a line. Nothing in these
        ''' classes checks that a field inside a line's LineCustomFields list carries that line's
        ''' TxnHeaderID and TxnLineID.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SalesTransactionLineTxnHeaderIDField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SalesTransactionLineTxnLineIDField As String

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
        ''' Three members have no Order and lead alphabetically: CompanyID,
        ''' SalesTransactionLineTxnHeaderID, then SalesTransactionLineTxnLineID. DataExtName follows
        ''' at Order 3 and the rest run through ModifiedInCISMDT at Order 10.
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
        Public Property SalesTransactionLineTxnHeaderID() As String
            Get
                Return Me.SalesTransactionLineTxnHeaderIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SalesTransactionLineTxnHeaderIDField, value) <> true) Then
                    Me.SalesTransactionLineTxnHeaderIDField = value
                    Me.RaisePropertyChanged("SalesTransactionLineTxnHeaderID")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SalesTransactionLineTxnLineID() As String
            Get
                Return Me.SalesTransactionLineTxnLineIDField
            End Get
            Set
                ' Reference comparison again: an identical line ID in a new String instance still
                ' raises SalesTransactionLineTxnLineID.
                If (Object.ReferenceEquals(Me.SalesTransactionLineTxnLineIDField, value) <> true) Then
                    Me.SalesTransactionLineTxnLineIDField = value
                    Me.RaisePropertyChanged("SalesTransactionLineTxnLineID")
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
                ' As in the header custom field, the value stays text. DataExtType is never used
                ' to parse or check it.
                If (Object.ReferenceEquals(Me.DataExtValueField, value) <> true) Then
                    Me.DataExtValueField = value
                    Me.RaisePropertyChanged("DataExtValue")
                End If
            End Set
        End Property

        ''' <summary>
        ''' DeletedDT again precedes CreatedDT and ModifiedDT in the Order sequence, matching the
        ''' header custom field rather than the line contract.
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

        ''' <summary>
        ''' A plain Date, so an unset value serializes as the type's default rather than being
        ''' omitted.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=7)>  _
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

        ''' <summary>
        ''' Handlers attached here receive the property name of each changed member of a line custom
        ''' field.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Copying the handler list before the check keeps a concurrent removal from causing a
            ' NullReferenceException on the call below.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class

End Namespace
