' Defines the data-contract records that move assembly-line items, customer notes and per-record
' update results between this program and a service. The data contract serializer reads and writes
' them, and each is also marked for binary serialization. BuildAssemblyLineFromQB and
' CustomerNoteFromQB are flat records. UpdateStatusFromQB is a result record, and its three
' subclasses add lists of nested UpdateStatusFromQB results, so one result can hold a tree of
' header, line and custom-field results. Each setter stores a value only when it differs from the
' old one, then raises PropertyChanged through RaisePropertyChanged, which subclasses share with
' their base.
Option Strict On
Option Explicit On


Namespace ZaltaNex.RALRIREN
    
    ''' <summary>
    ''' Serialized under the contract name BuildAssemblyLineFromQB in the RALRIREN.LinqModel XML
    ''' namespace. DebuggerStepThrough makes the debugger step over its accessors. Serializable lets
    ''' binary formatters copy the private fields directly, which skips the setters, so no change
    ''' events fire on that path.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="BuildAssemblyLineFromQB", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN.LinqModel"),  _
     System.SerializableAttribute()>  _
    Public Class BuildAssemblyLineFromQB
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds elements the data contract serializer read but had no member for. NonSerialized
        ''' keeps binary serialization from writing it, so after a binary copy this is Nothing and
        ''' those unknown elements are gone.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets a binary stream that lacks this field still deserialize, leaving the
        ''' field at its default (0 here). The same attribute has the same effect on every field
        ''' below.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TxnHeaderIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TxnLineIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ItemListIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ItemFullNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ItemLineListIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ItemLineFullNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ItemLineSiteListIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ItemLineSiteFullNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LineItemQuantityNeededField? As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedDTField? As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeletedDTField? As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedDTField? As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedInCISMDTField? As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedInCISMDTField? As Date
        
        ''' <summary>
        ''' Required by IExtensibleDataObject: the serializer fills this on read with elements it
        ''' has no member for and writes them back on the next write, so a read-modify-write keeps
        ''' them. Browsable(false) hides it from property grids. Unlike the data members, its setter
        ''' raises no PropertyChanged.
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
        ''' Members without Order are written first, in alphabetical order (CompanyID, TxnHeaderID,
        ''' TxnLineID). The members with Order 3 through 14 follow in ascending order. Renaming a
        ''' member or changing its Order changes element order in the message, and the other side
        ''' must expect the same order.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CompanyID() As Integer
            Get
                Return Me.CompanyIDField
            End Get
            Set
                ' Integer equality decides whether anything changed. Assigning the current value
                ' raises no event; assigning 5 over 0 stores 5 and raises PropertyChanged for
                ' CompanyID.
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
                ' Compares references, not text. A different String instance holding the same
                ' characters still gets stored and raises the event, while Nothing over Nothing
                ' does not. Every String and List setter in these classes uses this same test.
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
        ''' Order values only rank members within this class, so gaps between numbers are allowed.
        ''' Members with equal Order would fall back to alphabetical order.
        ''' </summary>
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
        Public Property ItemLineListID() As String
            Get
                Return Me.ItemLineListIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ItemLineListIDField, value) <> true) Then
                    Me.ItemLineListIDField = value
                    Me.RaisePropertyChanged("ItemLineListID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
        Public Property ItemLineFullName() As String
            Get
                Return Me.ItemLineFullNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ItemLineFullNameField, value) <> true) Then
                    Me.ItemLineFullNameField = value
                    Me.RaisePropertyChanged("ItemLineFullName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=7)>  _
        Public Property ItemLineSiteListID() As String
            Get
                Return Me.ItemLineSiteListIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ItemLineSiteListIDField, value) <> true) Then
                    Me.ItemLineSiteListIDField = value
                    Me.RaisePropertyChanged("ItemLineSiteListID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)>  _
        Public Property ItemLineSiteFullName() As String
            Get
                Return Me.ItemLineSiteFullNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ItemLineSiteFullNameField, value) <> true) Then
                    Me.ItemLineSiteFullNameField = value
                    Me.RaisePropertyChanged("ItemLineSiteFullName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=9)>  _
        Public Property LineItemQuantityNeeded() As Decimal?
            Get
                Return Me.LineItemQuantityNeededField
            End Get
            Set
                ' Nullable Equals is true when both sides are Nothing or both hold equal numbers.
                ' Decimal equality ignores scale, so assigning 1.00 over 1.0 raises no event and
                ' the stored value keeps its original scale. Assigning Nothing over 1.0 does raise
                ' it.
                If (Me.LineItemQuantityNeededField.Equals(value) <> true) Then
                    Me.LineItemQuantityNeededField = value
                    Me.RaisePropertyChanged("LineItemQuantityNeeded")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=10)>  _
        Public Property CreatedDT() As Date?
            Get
                Return Me.CreatedDTField
            End Get
            Set
                ' Date equality compares ticks only. A value that differs from the stored one only
                ' in Kind (Local versus Utc) counts as unchanged, no event is raised, and the
                ' stored Kind is kept. The other Date? setters below behave the same way.
                If (Me.CreatedDTField.Equals(value) <> true) Then
                    Me.CreatedDTField = value
                    Me.RaisePropertyChanged("CreatedDT")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=11)>  _
        Public Property DeletedDT() As Date?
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=12)>  _
        Public Property ModifiedDT() As Date?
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=13)>  _
        Public Property CreatedInCISMDT() As Date?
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=14)>  _
        Public Property ModifiedInCISMDT() As Date?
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
        ''' Declaring the event creates the hidden PropertyChangedEvent field that
        ''' RaisePropertyChanged reads. It stays Nothing until some listener attaches a handler.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' The propertyName must match the property's name exactly, or data bindings listening for
        ''' that name will not refresh.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The delegate is copied to a local first, so a handler removed on another thread
            ' between the test and the call cannot turn the call into a null dereference.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                ' Handlers run synchronously on the setter's thread, and by then the field already
                ' holds the new value, so reading the property inside a handler returns it.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Adds two lists of nested results to the base result. Its contract namespace is RALRIREN,
    ''' while inherited members keep the base class's RALRIREN.LinqModel namespace. The serializer
    ''' writes the base members first, then these two.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="CustomerInfoUpdateStatusFromQB", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN"),  _
     System.SerializableAttribute()>  _
    Public Class CustomerInfoUpdateStatusFromQB
        Inherits UpdateStatusFromQB
        
        ''' <summary>
        ''' Starts as Nothing, and nothing in these classes allocates it. Callers must create the
        ''' list before adding results, and must check for Nothing after reading a message that
        ''' lacked the element.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UpdateStatusCustomerCustomFieldsField As System.Collections.Generic.List(Of UpdateStatusFromQB)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UpdateStatusShipToAddressesField As System.Collections.Generic.List(Of UpdateStatusFromQB)
        
        ''' <summary>
        ''' The element type is declared as the base UpdateStatusFromQB, so items may be any type
        ''' listed in that class's KnownType attributes. That includes nested results carrying lists
        ''' of their own, so results can nest to any depth.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property UpdateStatusCustomerCustomFields() As System.Collections.Generic.List(Of UpdateStatusFromQB)
            Get
                Return Me.UpdateStatusCustomerCustomFieldsField
            End Get
            Set
                ' Replacing the whole list raises the event. Add, Remove or Clear on the existing
                ' list raise nothing, because List(Of T) has no change notification.
                If (Object.ReferenceEquals(Me.UpdateStatusCustomerCustomFieldsField, value) <> true) Then
                    Me.UpdateStatusCustomerCustomFieldsField = value
                    Me.RaisePropertyChanged("UpdateStatusCustomerCustomFields")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property UpdateStatusShipToAddresses() As System.Collections.Generic.List(Of UpdateStatusFromQB)
            Get
                Return Me.UpdateStatusShipToAddressesField
            End Get
            Set
                ' Same rules as UpdateStatusCustomerCustomFields: assigning the list instance
                ' already held is ignored.
                If (Object.ReferenceEquals(Me.UpdateStatusShipToAddressesField, value) <> true) Then
                    Me.UpdateStatusShipToAddressesField = value
                    Me.RaisePropertyChanged("UpdateStatusShipToAddresses")
                End If
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' KnownType registers the three subclasses. This lets an element declared as
    ''' UpdateStatusFromQB, such as an item in the result lists, be read or written as one of them.
    ''' A subclass not listed here is rejected by the serializer when it appears where the base is
    ''' declared.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="UpdateStatusFromQB", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN.LinqModel"),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(SalesTransactionUpdateStatusFromQB)),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(SalesOrderUpdateStatusFromQB)),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(CustomerInfoUpdateStatusFromQB)),  _
     System.SerializableAttribute()>  _
    Public Class UpdateStatusFromQB
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Plays the same role as in BuildAssemblyLineFromQB. The three subclasses inherit this bag
        ''' rather than declaring their own.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IDofRecordBeingUpdatedField? As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatusFromQBField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MessageFromQBField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private QBIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private QBCreatedDTField? As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private QBModifiedDTField? As Date
        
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
        ''' IDofRecordBeingUpdated and StatusFromQB have no Order, so they are written first,
        ''' alphabetically. MessageFromQB (Order 2) through QBModifiedDT (Order 5) follow.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property IDofRecordBeingUpdated() As Integer?
            Get
                Return Me.IDofRecordBeingUpdatedField
            End Get
            Set
                ' Assigning Nothing over Nothing raises nothing; assigning 7 over Nothing stores 7
                ' and raises the event.
                If (Me.IDofRecordBeingUpdatedField.Equals(value) <> true) Then
                    Me.IDofRecordBeingUpdatedField = value
                    Me.RaisePropertyChanged("IDofRecordBeingUpdated")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
        Public Property MessageFromQB() As String
            Get
                Return Me.MessageFromQBField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MessageFromQBField, value) <> true) Then
                    Me.MessageFromQBField = value
                    Me.RaisePropertyChanged("MessageFromQB")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
        Public Property QBID() As String
            Get
                Return Me.QBIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.QBIDField, value) <> true) Then
                    Me.QBIDField = value
                    Me.RaisePropertyChanged("QBID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
        Public Property QBCreatedDT() As Date?
            Get
                Return Me.QBCreatedDTField
            End Get
            Set
                If (Me.QBCreatedDTField.Equals(value) <> true) Then
                    Me.QBCreatedDTField = value
                    Me.RaisePropertyChanged("QBCreatedDT")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
        Public Property QBModifiedDT() As Date?
            Get
                Return Me.QBModifiedDTField
            End Get
            Set
                If (Me.QBModifiedDTField.Equals(value) <> true) Then
                    Me.QBModifiedDTField = value
                    Me.RaisePropertyChanged("QBModifiedDT")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Subclass setters call this inherited method. A listener on any result object therefore
        ''' receives changes to both base and subclass properties through this one event.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                ' The sender is Me, so a handler sees the runtime subclass instance even when the
                ' change was to a base property.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Holds three result lists, the same as SalesOrderUpdateStatusFromQB; only the contract name
    ''' differs. When an item's runtime type differs from its declared type, the serializer records
    ''' the type name in the message, and that is how the two are told apart.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="SalesTransactionUpdateStatusFromQB", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN"),  _
     System.SerializableAttribute()>  _
    Public Class SalesTransactionUpdateStatusFromQB
        Inherits UpdateStatusFromQB
        
        ''' <summary>
        ''' The header custom-field, line custom-field and line result lists each start as Nothing
        ''' and are never allocated here.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UpdateStatusHeaderCustomFieldsField As System.Collections.Generic.List(Of UpdateStatusFromQB)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UpdateStatusLineCustomFieldsField As System.Collections.Generic.List(Of UpdateStatusFromQB)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UpdateStatusLinesField As System.Collections.Generic.List(Of UpdateStatusFromQB)
        
        ''' <summary>
        ''' These three members have no Order, so they follow the inherited members in ordinal
        ''' alphabetical order: UpdateStatusHeaderCustomFields, UpdateStatusLineCustomFields,
        ''' UpdateStatusLines.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property UpdateStatusHeaderCustomFields() As System.Collections.Generic.List(Of UpdateStatusFromQB)
            Get
                Return Me.UpdateStatusHeaderCustomFieldsField
            End Get
            Set
                If (Object.ReferenceEquals(Me.UpdateStatusHeaderCustomFieldsField, value) <> true) Then
                    Me.UpdateStatusHeaderCustomFieldsField = value
                    Me.RaisePropertyChanged("UpdateStatusHeaderCustomFields")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property UpdateStatusLineCustomFields() As System.Collections.Generic.List(Of UpdateStatusFromQB)
            Get
                Return Me.UpdateStatusLineCustomFieldsField
            End Get
            Set
                If (Object.ReferenceEquals(Me.UpdateStatusLineCustomFieldsField, value) <> true) Then
                    Me.UpdateStatusLineCustomFieldsField = value
                    Me.RaisePropertyChanged("UpdateStatusLineCustomFields")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property UpdateStatusLines() As System.Collections.Generic.List(Of UpdateStatusFromQB)
            Get
                Return Me.UpdateStatusLinesField
            End Get
            Set
                ' Assigning the list instance already held changes nothing and raises nothing,
                ' even if its contents have been altered since.
                If (Object.ReferenceEquals(Me.UpdateStatusLinesField, value) <> true) Then
                    Me.UpdateStatusLinesField = value
                    Me.RaisePropertyChanged("UpdateStatusLines")
                End If
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Mirrors SalesTransactionUpdateStatusFromQB member for member, but both derive only from
    ''' UpdateStatusFromQB. An instance of one cannot be cast to the other, so code handling both
    ''' must test for each type.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="SalesOrderUpdateStatusFromQB", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN"),  _
     System.SerializableAttribute()>  _
    Public Class SalesOrderUpdateStatusFromQB
        Inherits UpdateStatusFromQB
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UpdateStatusHeaderCustomFieldsField As System.Collections.Generic.List(Of UpdateStatusFromQB)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UpdateStatusLineCustomFieldsField As System.Collections.Generic.List(Of UpdateStatusFromQB)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UpdateStatusLinesField As System.Collections.Generic.List(Of UpdateStatusFromQB)
        
        ''' <summary>
        ''' Written after the inherited members, in the same alphabetical order as the matching
        ''' members of SalesTransactionUpdateStatusFromQB.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property UpdateStatusHeaderCustomFields() As System.Collections.Generic.List(Of UpdateStatusFromQB)
            Get
                Return Me.UpdateStatusHeaderCustomFieldsField
            End Get
            Set
                If (Object.ReferenceEquals(Me.UpdateStatusHeaderCustomFieldsField, value) <> true) Then
                    Me.UpdateStatusHeaderCustomFieldsField = value
                    Me.RaisePropertyChanged("UpdateStatusHeaderCustomFields")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property UpdateStatusLineCustomFields() As System.Collections.Generic.List(Of UpdateStatusFromQB)
            Get
                Return Me.UpdateStatusLineCustomFieldsField
            End Get
            Set
                If (Object.ReferenceEquals(Me.UpdateStatusLineCustomFieldsField, value) <> true) Then
                    Me.UpdateStatusLineCustomFieldsField = value
                    Me.RaisePropertyChanged("UpdateStatusLineCustomFields")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property UpdateStatusLines() As System.Collections.Generic.List(Of UpdateStatusFromQB)
            Get
                Return Me.UpdateStatusLinesField
            End Get
            Set
                ' As in the other result lists, only assigning a different list instance raises
                ' the event.
                If (Object.ReferenceEquals(Me.UpdateStatusLinesField, value) <> true) Then
                    Me.UpdateStatusLinesField = value
                    Me.RaisePropertyChanged("UpdateStatusLines")
                End If
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Flat customer-note record under the RALRIREN.LinqModel namespace. It follows the same
    ''' change-notification and extension-data pattern as BuildAssemblyLineFromQB.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="CustomerNoteFromQB", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN.LinqModel"),  _
     System.SerializableAttribute()>  _
    Public Class CustomerNoteFromQB
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Not nullable, so a message without CompanyID leaves 0 here.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CustomerListIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NoteIDField As String
        
        ''' <summary>
        ''' Unlike the other timestamps in this class, CreatedDT and ModifiedDT are not nullable. An
        ''' absent element leaves Date's default, Date.MinValue, and these fields cannot express "no
        ''' value".
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedDTField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedDTField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NoteField As String
        
        ''' <summary>
        ''' NoteDate and the three timestamps after it are nullable, so Nothing can stand for a
        ''' missing date.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NoteDateField? As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeletedDTField? As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedInCISMDTField? As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedInCISMDTField? As Date
        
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
        ''' CompanyID, CustomerListID and NoteID have no Order, so they are written first,
        ''' alphabetically. CreatedDT (Order 3) through ModifiedInCISMDT (Order 9) follow.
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
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property NoteID() As String
            Get
                Return Me.NoteIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.NoteIDField, value) <> true) Then
                    Me.NoteIDField = value
                    Me.RaisePropertyChanged("NoteID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
        Public Property CreatedDT() As Date
            Get
                Return Me.CreatedDTField
            End Get
            Set
                ' Date equality compares ticks. On a new object, assigning Date.MinValue leaves
                ' the field unchanged and raises nothing, so a listener cannot observe that first
                ' assignment.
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
        Public Property Note() As String
            Get
                Return Me.NoteField
            End Get
            Set
                ' A note rebuilt as a new String with identical text still counts as a change and
                ' raises the event.
                If (Object.ReferenceEquals(Me.NoteField, value) <> true) Then
                    Me.NoteField = value
                    Me.RaisePropertyChanged("Note")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
        Public Property NoteDate() As Date?
            Get
                Return Me.NoteDateField
            End Get
            Set
                ' Nullable comparison: Nothing over Nothing is ignored, while a date over Nothing,
                ' or Nothing over a date, raises the event.
                If (Me.NoteDateField.Equals(value) <> true) Then
                    Me.NoteDateField = value
                    Me.RaisePropertyChanged("NoteDate")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=7)>  _
        Public Property DeletedDT() As Date?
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)>  _
        Public Property CreatedInCISMDT() As Date?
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
        Public Property ModifiedInCISMDT() As Date?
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
        ''' Each flat record declares its own event and raiser. Only the UpdateStatusFromQB
        ''' hierarchy shares one.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Reads the delegate once into a local, for the same reason as in
            ' BuildAssemblyLineFromQB: the test and the call see the same handler list.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
End Namespace
