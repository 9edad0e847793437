' Defines two WCF data contracts that the DataContractSerializer reads and writes through their
' DataMember properties, so each setter runs during deserialization. The first class holds one
' link between sales transactions as flat fields, and the second inherits from
' SalesTransactionHeaderChangesFromSP and adds lists of header custom fields and lines. Every
' setter compares the incoming value with the stored one and calls RaisePropertyChanged only when
' they differ, so bound views refresh only on real changes. Elements the contract does not know
' are kept in ExtensionData, so they survive a read-then-write round trip instead of being
' dropped.
Imports System.Runtime.Serialization

Namespace ZaltaNex.RALRIREN
    
    ''' <summary>
    ''' Data contract for one link between sales transactions. Name and Namespace must match the
    ''' service's contract exactly, or the members will not bind. This class uses the RALRIREN.LinqModel
    ''' namespace, while the class below uses RALRIREN.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="SalesTransactionLinkedTransactionFromQB", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN.LinqModel"),  _
     System.SerializableAttribute()>  _
    Public Class SalesTransactionLinkedTransactionFromQB
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Keeps the extension data out of formatter-based serialization, which the Serializable
        ''' attribute enables. The DataContractSerializer fills it through the IExtensibleDataObject
        ''' property below, not through this field.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets a formatter deserialize an older stream that lacks this field without
        ''' throwing. The same applies to every field that carries it here.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TxnID_LineIDField As String
        
        ''' <summary>
        ''' A value type, so a message without CompanyID leaves it at 0, not Nothing, and callers
        ''' cannot tell "absent" from a real 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TxnIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CustomerListIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TxnTypeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TxnNumberField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RefNumberField As String
        
        ''' <summary>
        ''' Nullable, so an absent date reads back as Nothing instead of Date.MinValue. The other
        ''' date and amount fields follow the same rule.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TxnDateField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LinkedTxnIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LinkedTxnDateField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LinkedTxnAmountField As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LinkedTxnRefNoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LinkedTxnTypeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LinkTypeField As String
        
        ''' <summary>
        ''' Like CompanyID, this defaults to 0 when the element is missing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private STLTFQB_IDField As Integer
        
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
        ''' Hidden from property grids and designers. The serializer stores unknown elements here,
        ''' and writes them back unchanged when the object is serialized again.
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
        ''' No Order is given, so this member is written before all the ordered ones. The sequence
        ''' on the wire is TxnID_LineID, then CompanyID (Order 1) through ModifiedInCISMDT (Order
        ''' 19).
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property TxnID_LineID() As String
            Get
                Return Me.TxnID_LineIDField
            End Get
            Set
                ' Strings are compared by reference, not by content. Assigning a different string
                ' instance with the same text still raises PropertyChanged, while Nothing to
                ' Nothing or the same instance does not.
                If (Object.ReferenceEquals(Me.TxnID_LineIDField, value) <> true) Then
                    Me.TxnID_LineIDField = value
                    Me.RaisePropertyChanged("TxnID_LineID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order must match the service's element sequence, because the serializer reads ordered
        ''' members in this order.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=1)>  _
        Public Property CompanyID() As Integer
            Get
                Return Me.CompanyIDField
            End Get
            Set
                ' Integer.Equals compares values. Setting 42 when 42 is stored raises no event.
                If (Me.CompanyIDField.Equals(value) <> true) Then
                    Me.CompanyIDField = value
                    Me.RaisePropertyChanged("CompanyID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
        Public Property TxnID() As String
            Get
                Return Me.TxnIDField
            End Get
            Set
                ' Same reference test as TxnID_LineID, so equal text in a new string instance
                ' still counts as a change.
                If (Object.ReferenceEquals(Me.TxnIDField, value) <> true) Then
                    Me.TxnIDField = value
                    Me.RaisePropertyChanged("TxnID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
        Public Property TxnType() As String
            Get
                Return Me.TxnTypeField
            End Get
            Set
                ' TxnType and the other string members keep the same reference-based change test.
                If (Object.ReferenceEquals(Me.TxnTypeField, value) <> true) Then
                    Me.TxnTypeField = value
                    Me.RaisePropertyChanged("TxnType")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
        Public Property TxnNumber() As String
            Get
                Return Me.TxnNumberField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TxnNumberField, value) <> true) Then
                    Me.TxnNumberField = value
                    Me.RaisePropertyChanged("TxnNumber")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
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
        
        ''' <summary>
        ''' Order 7 places the date after RefNumber on the wire.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=7)>  _
        Public Property TxnDate() As System.Nullable(Of Date)
            Get
                Return Me.TxnDateField
            End Get
            Set
                ' Nullable Equals treats two Nothing values as equal, treats Nothing and a date as
                ' different, and otherwise compares the dates. Going from Nothing to a date raises
                ' the event, and setting the same date again does not.
                If (Me.TxnDateField.Equals(value) <> true) Then
                    Me.TxnDateField = value
                    Me.RaisePropertyChanged("TxnDate")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)>  _
        Public Property LinkedTxnID() As String
            Get
                Return Me.LinkedTxnIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.LinkedTxnIDField, value) <> true) Then
                    Me.LinkedTxnIDField = value
                    Me.RaisePropertyChanged("LinkedTxnID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The linked transaction's date, amount, reference number and type are serialized as
        ''' Orders 9 to 12.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=9)>  _
        Public Property LinkedTxnDate() As System.Nullable(Of Date)
            Get
                Return Me.LinkedTxnDateField
            End Get
            Set
                If (Me.LinkedTxnDateField.Equals(value) <> true) Then
                    Me.LinkedTxnDateField = value
                    Me.RaisePropertyChanged("LinkedTxnDate")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=10)>  _
        Public Property LinkedTxnAmount() As System.Nullable(Of Decimal)
            Get
                Return Me.LinkedTxnAmountField
            End Get
            Set
                ' Decimal equality ignores scale. Replacing 1.0 with 1.00 raises no event and
                ' keeps the stored 1.0.
                If (Me.LinkedTxnAmountField.Equals(value) <> true) Then
                    Me.LinkedTxnAmountField = value
                    Me.RaisePropertyChanged("LinkedTxnAmount")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=11)>  _
        Public Property LinkedTxnRefNo() As String
            Get
                Return Me.LinkedTxnRefNoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.LinkedTxnRefNoField, value) <> true) Then
                    Me.LinkedTxnRefNoField = value
                    Me.RaisePropertyChanged("LinkedTxnRefNo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=12)>  _
        Public Property LinkedTxnType() As String
            Get
                Return Me.LinkedTxnTypeField
            End Get
            Set
                ' String compared by reference, as in the other string setters.
                If (Object.ReferenceEquals(Me.LinkedTxnTypeField, value) <> true) Then
                    Me.LinkedTxnTypeField = value
                    Me.RaisePropertyChanged("LinkedTxnType")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=13)>  _
        Public Property LinkType() As String
            Get
                Return Me.LinkTypeField
            End Get
            Set
                ' LinkType is the last of the link-description members before the identifier and
                ' the timestamps.
                If (Object.ReferenceEquals(Me.LinkTypeField, value) <> true) Then
                    Me.LinkTypeField = value
                    Me.RaisePropertyChanged("LinkType")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=14)>  _
        Public Property STLTFQB_ID() As Integer
            Get
                Return Me.STLTFQB_IDField
            End Get
            Set
                ' Integer compared by value, so reassigning the current identifier raises nothing.
                If (Me.STLTFQB_IDField.Equals(value) <> true) Then
                    Me.STLTFQB_IDField = value
                    Me.RaisePropertyChanged("STLTFQB_ID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=15)>  _
        Public Property CreatedDT() As System.Nullable(Of Date)
            Get
                Return Me.CreatedDTField
            End Get
            Set
                ' Each timestamp setter uses the same Nullable comparison as TxnDate, so
                ' Nothing-to-Nothing is not a change.
                If (Me.CreatedDTField.Equals(value) <> true) Then
                    Me.CreatedDTField = value
                    Me.RaisePropertyChanged("CreatedDT")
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
        Public Property DeletedDT() As System.Nullable(Of Date)
            Get
                Return Me.DeletedDTField
            End Get
            Set
                ' DeletedDT stays Nothing when the service omits it. Code reading it must handle
                ' Nothing.
                If (Me.DeletedDTField.Equals(value) <> true) Then
                    Me.DeletedDTField = value
                    Me.RaisePropertyChanged("DeletedDT")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=18)>  _
        Public Property CreatedInCISMDT() As System.Nullable(Of Date)
            Get
                Return Me.CreatedInCISMDTField
            End Get
            Set
                ' CreatedInCISMDT and ModifiedInCISMDT are the last two ordered members, Orders 18
                ' and 19.
                If (Me.CreatedInCISMDTField.Equals(value) <> true) Then
                    Me.CreatedInCISMDTField = value
                    Me.RaisePropertyChanged("CreatedInCISMDT")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=19)>  _
        Public Property ModifiedInCISMDT() As System.Nullable(Of Date)
            Get
                Return Me.ModifiedInCISMDTField
            End Get
            Set
                ' Same Nullable value comparison as the other dates.
                If (Me.ModifiedInCISMDTField.Equals(value) <> true) Then
                    Me.ModifiedInCISMDTField = value
                    Me.RaisePropertyChanged("ModifiedInCISMDT")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' In Visual Basic, raising an event with no subscribers does nothing. That includes setter
        ''' calls made during deserialization, before any handler is attached.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected, so only this class and its subclasses can raise the event.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The string passed in must equal the property name exactly, or binding clients will
            ' not match the notification to a property.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Bound to the RALRIREN contract namespace, unlike the LinqModel namespace above. Both Name
    ''' and Namespace must match what the service sends.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="SalesTransactionTableChangesFromSP", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN"),  _
     System.SerializableAttribute()>  _
    Public Class SalesTransactionTableChangesFromSP
        Inherits SalesTransactionHeaderChangesFromSP
        
        ''' <summary>
        ''' The serializer writes the base class members first, then this class's unordered members
        ''' alphabetically: HeaderCustomFields, then Lines.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private HeaderCustomFieldsField As System.Collections.Generic.List(Of SalesTransactionHeaderCustomFieldChangesFromSP)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LinesField As System.Collections.Generic.List(Of STLineChangesFromSP)
        
        ''' <summary>
        ''' The list holds SalesTransactionHeaderCustomFieldChangesFromSP items. It is Nothing when
        ''' the element is absent, so callers should check before enumerating.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property HeaderCustomFields() As System.Collections.Generic.List(Of SalesTransactionHeaderCustomFieldChangesFromSP)
            Get
                Return Me.HeaderCustomFieldsField
            End Get
            Set
                ' Lists are compared by reference. Adding or removing items in the current list
                ' raises no event, and only assigning a different list instance does.
                If (Object.ReferenceEquals(Me.HeaderCustomFieldsField, value) <> true) Then
                    Me.HeaderCustomFieldsField = value
                    ' RaisePropertyChanged here comes from the base class
                    ' SalesTransactionHeaderChangesFromSP, not from the link class above.
                    Me.RaisePropertyChanged("HeaderCustomFields")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Carries the line-level changes as STLineChangesFromSP items. It is Nothing unless the
        ''' message contains a Lines element.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Lines() As System.Collections.Generic.List(Of STLineChangesFromSP)
            Get
                Return Me.LinesField
            End Get
            Set
                ' Replacing Nothing with an empty list counts as a change and raises the event.
                ' Filling the existing list in place does not.
                If (Object.ReferenceEquals(Me.LinesField, value) <> true) Then
                    Me.LinesField = value
                    Me.RaisePropertyChanged("Lines")
                End If
            End Set
        End Property
    End Class
End Namespace
