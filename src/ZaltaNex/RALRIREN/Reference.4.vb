' Two data-contract classes carry records for the DataContractSerializer under one shared XML
' namespace. ItemSiteFromQB holds per-site item quantities and timestamps. PaymentChangesFromSP
' holds one payment change with its amounts, references, status text and timestamps. Each value
' sits in a private backing field behind a property whose setter stores a new value and raises
' PropertyChanged only when it judges that value different from the old one. Both classes
' implement IExtensibleDataObject, so elements the contract does not map are kept in ExtensionData
' on a read and written back on the next write, and the Order numbers on the properties fix the
' element sequence that both sides must share.
Option Strict On
Option Explicit On


Namespace ZaltaNex.RALRIREN

    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"), _
     System.Runtime.Serialization.DataContractAttribute(Name:="ItemSiteFromQB", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN.LinqModel"), _
     System.SerializableAttribute()> _
    Partial Public Class ItemSiteFromQB
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' NonSerialized keeps this field out of binary (Serializable) streams, so unmapped
        ''' contract elements survive data-contract round trips but are lost when an instance goes
        ''' through binary serialization.
        ''' </summary>
        <System.NonSerializedAttribute()> _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject

        ''' <summary>
        ''' OptionalField lets binary deserialization accept an older stream that lacks this field
        ''' without throwing. The field then keeps its default, which is 0 for Integer and Nothing
        ''' for String and Nullable fields.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private ISFQB_IDField As Integer

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private CompanyIDField As Integer

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private ItemListIDField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private InventorySiteIDField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private InventorySiteLocationIDField As String

        ''' <summary>
        ''' Nullable, so a reorder level that was never sent stays Nothing and can be told apart
        ''' from a real level of zero.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private ReorderLevelField As System.Nullable(Of Decimal)

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private QuantityOnHandField As System.Nullable(Of Decimal)

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private QuantityOnPOField As System.Nullable(Of Decimal)

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private QuantityOnSOField As System.Nullable(Of Decimal)

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private QuantityToBeBuiltOnPendingBuildTxnsField As System.Nullable(Of Decimal)

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private QuantityOnPendingTransfersField As System.Nullable(Of Decimal)

        ''' <summary>
        ''' Unlike the other timestamps this is a plain Date, so when no value arrives it holds
        ''' Date.MinValue rather than Nothing, and callers cannot tell a missing creation time from
        ''' that value.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private CreatedDTField As Date

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private ModifiedDTField As System.Nullable(Of Date)

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private DeletedDTField As System.Nullable(Of Date)

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private CreatedInCISMDTField As System.Nullable(Of Date)

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private ModifiedInCISMDTField As System.Nullable(Of Date)

        ''' <summary>
        ''' RaisePropertyChanged is the only place this event is raised, and with no handler
        ''' attached RaiseEvent does nothing.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' On a read the serializer fills this with any elements it cannot map to a data member and
        ''' writes them out again on the next write. Replacing or clearing it drops that data.
        ''' DebuggerNonUserCode keeps the debugger from stopping inside it.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property

        ''' <summary>
        ''' With no Order given this member takes the default order, so it is written ahead of every
        ''' numbered member and comes before CompanyID (Order 1) on the wire.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()> _
        Public Property ISFQB_ID() As Integer
            Get
                Return Me.ISFQB_IDField
            End Get
            Set
                ' Integer Equals compares values. On a new object, assigning 0, which is the
                ' field's default, is not a change and raises no event.
                If (Me.ISFQB_IDField.Equals(value) <> True) Then
                    Me.ISFQB_IDField = value
                    Me.RaisePropertyChanged("ISFQB_ID")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=1)> _
        Public Property CompanyID() As Integer
            Get
                Return Me.CompanyIDField
            End Get
            Set
                ' Data-contract reads assign through setters like this one, but on a freshly
                ' created object no handler is attached yet. Binary deserialization writes the
                ' fields directly and raises nothing.
                If (Me.CompanyIDField.Equals(value) <> True) Then
                    Me.CompanyIDField = value
                    Me.RaisePropertyChanged("CompanyID")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)> _
        Public Property ItemListID() As String
            Get
                Return Me.ItemListIDField
            End Get
            Set
                ' ReferenceEquals compares string instances, not text. Assigning Nothing over
                ' Nothing, or the same instance again, raises nothing. Equal text held in a
                ' different String object, such as one built by concatenation, counts as a change,
                ' is stored and raises the event.
                If (Object.ReferenceEquals(Me.ItemListIDField, value) <> True) Then
                    Me.ItemListIDField = value
                    Me.RaisePropertyChanged("ItemListID")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)> _
        Public Property InventorySiteID() As String
            Get
                Return Me.InventorySiteIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.InventorySiteIDField, value) <> True) Then
                    Me.InventorySiteIDField = value
                    Me.RaisePropertyChanged("InventorySiteID")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)> _
        Public Property InventorySiteLocationID() As String
            Get
                Return Me.InventorySiteLocationIDField
            End Get
            Set
                ' Uses the same instance comparison as ItemListID, so listeners can receive an
                ' event even when the location text reads the same as before.
                If (Object.ReferenceEquals(Me.InventorySiteLocationIDField, value) <> True) Then
                    Me.InventorySiteLocationIDField = value
                    Me.RaisePropertyChanged("InventorySiteLocationID")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)> _
        Public Property ReorderLevel() As System.Nullable(Of Decimal)
            Get
                Return Me.ReorderLevelField
            End Get
            Set
                ' Nullable Equals treats two Nothing values as equal and treats Nothing against a
                ' number as different. For two numbers it uses Decimal equality, which ignores
                ' scale: replacing 5.0 with 5.00 is not a change, raises no event and leaves 5.0
                ' stored with its original scale.
                If (Me.ReorderLevelField.Equals(value) <> True) Then
                    Me.ReorderLevelField = value
                    Me.RaisePropertyChanged("ReorderLevel")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)> _
        Public Property QuantityOnHand() As System.Nullable(Of Decimal)
            Get
                Return Me.QuantityOnHandField
            End Get
            Set
                ' Follows the ReorderLevel rule. Going from Nothing to 0 is a change and raises
                ' the event, while going from 3 to 3.000 is not.
                If (Me.QuantityOnHandField.Equals(value) <> True) Then
                    Me.QuantityOnHandField = value
                    Me.RaisePropertyChanged("QuantityOnHand")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=7)> _
        Public Property QuantityOnPO() As System.Nullable(Of Decimal)
            Get
                Return Me.QuantityOnPOField
            End Get
            Set
                If (Me.QuantityOnPOField.Equals(value) <> True) Then
                    Me.QuantityOnPOField = value
                    Me.RaisePropertyChanged("QuantityOnPO")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)> _
        Public Property QuantityOnSO() As System.Nullable(Of Decimal)
            Get
                Return Me.QuantityOnSOField
            End Get
            Set
                If (Me.QuantityOnSOField.Equals(value) <> True) Then
                    Me.QuantityOnSOField = value
                    Me.RaisePropertyChanged("QuantityOnSO")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=9)> _
        Public Property QuantityToBeBuiltOnPendingBuildTxns() As System.Nullable(Of Decimal)
            Get
                Return Me.QuantityToBeBuiltOnPendingBuildTxnsField
            End Get
            Set
                If (Me.QuantityToBeBuiltOnPendingBuildTxnsField.Equals(value) <> True) Then
                    Me.QuantityToBeBuiltOnPendingBuildTxnsField = value
                    Me.RaisePropertyChanged("QuantityToBeBuiltOnPendingBuildTxns")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=10)> _
        Public Property QuantityOnPendingTransfers() As System.Nullable(Of Decimal)
            Get
                Return Me.QuantityOnPendingTransfersField
            End Get
            Set
                If (Me.QuantityOnPendingTransfersField.Equals(value) <> True) Then
                    Me.QuantityOnPendingTransfersField = value
                    Me.RaisePropertyChanged("QuantityOnPendingTransfers")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=11)> _
        Public Property CreatedDT() As Date
            Get
                Return Me.CreatedDTField
            End Get
            Set
                ' Date Equals compares only ticks and ignores Kind. Assigning the same clock time
                ' marked Utc over one marked Local is therefore not a change: no event fires and
                ' the stored Kind stays as it was.
                If (Me.CreatedDTField.Equals(value) <> True) Then
                    Me.CreatedDTField = value
                    Me.RaisePropertyChanged("CreatedDT")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=12)> _
        Public Property ModifiedDT() As System.Nullable(Of Date)
            Get
                Return Me.ModifiedDTField
            End Get
            Set
                ' Applies the same tick comparison inside Nullable. Nothing to Nothing counts as
                ' unchanged, while Nothing to any date, or a date back to Nothing, stores the
                ' value and raises the event.
                If (Me.ModifiedDTField.Equals(value) <> True) Then
                    Me.ModifiedDTField = value
                    Me.RaisePropertyChanged("ModifiedDT")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=13)> _
        Public Property DeletedDT() As System.Nullable(Of Date)
            Get
                Return Me.DeletedDTField
            End Get
            Set
                ' Nothing here means no deletion time was recorded. Setting a date raises the
                ' event once, and setting the same ticks again raises nothing.
                If (Me.DeletedDTField.Equals(value) <> True) Then
                    Me.DeletedDTField = value
                    Me.RaisePropertyChanged("DeletedDT")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=14)> _
        Public Property CreatedInCISMDT() As System.Nullable(Of Date)
            Get
                Return Me.CreatedInCISMDTField
            End Get
            Set
                If (Me.CreatedInCISMDTField.Equals(value) <> True) Then
                    Me.CreatedInCISMDTField = value
                    Me.RaisePropertyChanged("CreatedInCISMDT")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=15)> _
        Public Property ModifiedInCISMDT() As System.Nullable(Of Date)
            Get
                Return Me.ModifiedInCISMDTField
            End Get
            Set
                If (Me.ModifiedInCISMDTField.Equals(value) <> True) Then
                    Me.ModifiedInCISMDTField = value
                    Me.RaisePropertyChanged("ModifiedInCISMDT")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Every setter above calls this with its own name as a string literal, so renaming a
        ''' property without updating its literal leaves listeners watching a name that no longer
        ''' exists. It is Protected so a derived class can raise the same event.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Each change gets its own PropertyChangedEventArgs, and the sender passed to handlers
            ' is this instance.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"), _
     System.Runtime.Serialization.DataContractAttribute(Name:="PaymentChangesFromSP", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN.LinqModel"), _
     System.SerializableAttribute()> _
    Partial Public Class PaymentChangesFromSP
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Plays the same role as in ItemSiteFromQB: it is kept out of binary streams and carries
        ''' unmapped contract elements only across data-contract reads and writes.
        ''' </summary>
        <System.NonSerializedAttribute()> _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private PFSP_IDField As Integer

        ''' <summary>
        ''' Free text with no check on its content; any string, including Nothing or an empty one,
        ''' is accepted as it stands.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private ChangeTypeField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private SoftwarePartnerIDField As Integer

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private CompanyIDField As Integer

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private CustomerListIDField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private TxnIDField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private TxnDateField As System.Nullable(Of Date)

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private RefNumberField As String

        ''' <summary>
        ''' Nullable, so a payment with no total sent stays Nothing rather than becoming a zero
        ''' amount.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private TotalAmountField As System.Nullable(Of Decimal)

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private ApplyToTxnIDField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private MemoField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private PONumberField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private StatusFromQBField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private MessageFromQBField As String

        ''' <summary>
        ''' Nullable(Of Long), so an unset sync number is Nothing and is distinct from 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private SyncIDField As System.Nullable(Of Long)

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private DTSent2RALRIRENFromSPField As System.Nullable(Of Date)

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private CreatedInCISMDTField As System.Nullable(Of Date)

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private ModifiedInCISMDTField As System.Nullable(Of Date)

        ''' <summary>
        ''' Works as in ItemSiteFromQB; the only caller is RaisePropertyChanged at the end of this
        ''' class.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property

        ''' <summary>
        ''' Has no Order, so like ISFQB_ID it is written before all numbered members and precedes
        ''' ChangeType (Order 1).
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()> _
        Public Property PFSP_ID() As Integer
            Get
                Return Me.PFSP_IDField
            End Get
            Set
                If (Me.PFSP_IDField.Equals(value) <> True) Then
                    Me.PFSP_IDField = value
                    Me.RaisePropertyChanged("PFSP_ID")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=1)> _
        Public Property ChangeType() As String
            Get
                Return Me.ChangeTypeField
            End Get
            Set
                ' Uses reference comparison, so a change-type string with the same text but a new
                ' instance still raises the event.
                If (Object.ReferenceEquals(Me.ChangeTypeField, value) <> True) Then
                    Me.ChangeTypeField = value
                    Me.RaisePropertyChanged("ChangeType")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)> _
        Public Property SoftwarePartnerID() As Integer
            Get
                Return Me.SoftwarePartnerIDField
            End Get
            Set
                ' Integer comparison by value, so repeated assignment of the same partner number
                ' is silent.
                If (Me.SoftwarePartnerIDField.Equals(value) <> True) Then
                    Me.SoftwarePartnerIDField = value
                    Me.RaisePropertyChanged("SoftwarePartnerID")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)> _
        Public Property CompanyID() As Integer
            Get
                Return Me.CompanyIDField
            End Get
            Set
                If (Me.CompanyIDField.Equals(value) <> True) Then
                    Me.CompanyIDField = value
                    Me.RaisePropertyChanged("CompanyID")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)> _
        Public Property CustomerListID() As String
            Get
                Return Me.CustomerListIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CustomerListIDField, value) <> True) Then
                    Me.CustomerListIDField = value
                    Me.RaisePropertyChanged("CustomerListID")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)> _
        Public Property TxnID() As String
            Get
                Return Me.TxnIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TxnIDField, value) <> True) Then
                    Me.TxnIDField = value
                    Me.RaisePropertyChanged("TxnID")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)> _
        Public Property TxnDate() As System.Nullable(Of Date)
            Get
                Return Me.TxnDateField
            End Get
            Set
                ' Tick comparison on a Nullable date. Going from Nothing to a date raises the
                ' event, and a later assignment of the same ticks with a different Kind does not.
                If (Me.TxnDateField.Equals(value) <> True) Then
                    Me.TxnDateField = value
                    Me.RaisePropertyChanged("TxnDate")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=7)> _
        Public Property RefNumber() As String
            Get
                Return Me.RefNumberField
            End Get
            Set
                If (Object.ReferenceEquals(Me.RefNumberField, value) <> True) Then
                    Me.RefNumberField = value
                    Me.RaisePropertyChanged("RefNumber")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)> _
        Public Property TotalAmount() As System.Nullable(Of Decimal)
            Get
                Return Me.TotalAmountField
            End Get
            Set
                ' Decimal equality ignores trailing zeros. After 10.5 is stored, assigning 10.50
                ' raises nothing and the field keeps 10.5, so a later write emits 10.5.
                If (Me.TotalAmountField.Equals(value) <> True) Then
                    Me.TotalAmountField = value
                    Me.RaisePropertyChanged("TotalAmount")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=9)> _
        Public Property ApplyToTxnID() As String
            Get
                Return Me.ApplyToTxnIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ApplyToTxnIDField, value) <> True) Then
                    Me.ApplyToTxnIDField = value
                    Me.RaisePropertyChanged("ApplyToTxnID")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=10)> _
        Public Property Memo() As String
            Get
                Return Me.MemoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MemoField, value) <> True) Then
                    Me.MemoField = value
                    Me.RaisePropertyChanged("Memo")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=11)> _
        Public Property PONumber() As String
            Get
                Return Me.PONumberField
            End Get
            Set
                ' Instance comparison again: a purchase-order text read from another source into a
                ' new string raises the event even when the characters match.
                If (Object.ReferenceEquals(Me.PONumberField, value) <> True) Then
                    Me.PONumberField = value
                    Me.RaisePropertyChanged("PONumber")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=12)> _
        Public Property StatusFromQB() As String
            Get
                Return Me.StatusFromQBField
            End Get
            Set
                ' Status text is compared by instance, so writing back the same status string
                ' object, for example the one read from StatusFromQB, raises nothing.
                If (Object.ReferenceEquals(Me.StatusFromQBField, value) <> True) Then
                    Me.StatusFromQBField = value
                    Me.RaisePropertyChanged("StatusFromQB")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=13)> _
        Public Property MessageFromQB() As String
            Get
                Return Me.MessageFromQBField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MessageFromQBField, value) <> True) Then
                    Me.MessageFromQBField = value
                    Me.RaisePropertyChanged("MessageFromQB")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=14)> _
        Public Property SyncID() As System.Nullable(Of Long)
            Get
                Return Me.SyncIDField
            End Get
            Set
                ' HasValue is part of the comparison. Assigning 0 to an unset SyncID is a change
                ' and raises the event even though 0 is the Long default, while assigning Nothing
                ' to an unset one stays silent.
                If (Me.SyncIDField.Equals(value) <> True) Then
                    Me.SyncIDField = value
                    Me.RaisePropertyChanged("SyncID")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=15)> _
        Public Property DTSent2RALRIRENFromSP() As System.Nullable(Of Date)
            Get
                Return Me.DTSent2RALRIRENFromSPField
            End Get
            Set
                ' Uses the same tick comparison as TxnDate, so only a different instant or a move
                ' to or from Nothing counts as a change.
                If (Me.DTSent2RALRIRENFromSPField.Equals(value) <> True) Then
                    Me.DTSent2RALRIRENFromSPField = value
                    Me.RaisePropertyChanged("DTSent2RALRIRENFromSP")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=16)> _
        Public Property CreatedInCISMDT() As System.Nullable(Of Date)
            Get
                Return Me.CreatedInCISMDTField
            End Get
            Set
                If (Me.CreatedInCISMDTField.Equals(value) <> True) Then
                    Me.CreatedInCISMDTField = value
                    Me.RaisePropertyChanged("CreatedInCISMDT")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=17)> _
        Public Property ModifiedInCISMDT() As System.Nullable(Of Date)
            Get
                Return Me.ModifiedInCISMDTField
            End Get
            Set
                ' This is the highest Order (17), so the member is written last. A sender that
                ' emits it earlier in the sequence may see it treated as unmapped extension data
                ' instead of being assigned here.
                If (Me.ModifiedInCISMDTField.Equals(value) <> True) Then
                    Me.ModifiedInCISMDTField = value
                    Me.RaisePropertyChanged("ModifiedInCISMDT")
                End If
            End Set
        End Property

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' This copy is separate from the one in ItemSiteFromQB and raises only this instance's
            ' event, with the property name passed in by the setter.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

End Namespace
