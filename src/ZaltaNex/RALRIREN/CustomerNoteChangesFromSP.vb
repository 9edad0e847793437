Namespace ZaltaNex.RALRIREN
    
    ''' <summary>
    ''' Wire contract for one customer note change from a software partner: CustomerNoteFromQB's members in the CustomerChangesFromSP envelope.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="CustomerNoteChangesFromSP", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN.LinqModel")>  _
    Public Class CustomerNoteChangesFromSP
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds any elements a received message carries that this contract does not declare, so
        ''' that reading a message and writing it out again through DataContractSerializer keeps
        ''' them. NonSerialized leaves the holder out of binary serialization only.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets binary deserialization accept a stream that lacks this field; the
        ''' field then keeps its default, which is 0 for an Integer. Every backing field below
        ''' carries the same attribute.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CNCFSP_IDField As Integer
        
        ''' <summary>
        ''' A String field starts as Nothing, and a message that leaves the element out keeps it
        ''' Nothing rather than an empty string.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ChangeTypeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CustomerListIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SoftwarePartnerIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NoteIDField As String
        
        ''' <summary>
        ''' Nullable dates tell "not sent" (Nothing) apart from a real date. A plain Date would
        ''' default to Date.MinValue instead.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedDTField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedDTField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NoteField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NoteDateField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedInCISMDTField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedInCISMDTField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatusFromQBField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MessageFromQBField As String
        
        ''' <summary>
        ''' A missing sync number stays Nothing rather than 0, so 0 can stay a real value.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SyncIDField As System.Nullable(Of Long)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DTSent2RALRIRENFromSPField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' This property raises no PropertyChanged. The serializer fills it itself while reading a
        ''' message.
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
        ''' DataContractSerializer writes the members that have no Order first, sorted by name, and
        ''' then the members that have an Order, from NoteID (2) up to DTSent2RALRIRENFromSP (12).
        ''' Renaming a property or changing an Order moves its element in the message, which can
        ''' break a peer that expects the old sequence.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CNCFSP_ID() As Integer
            Get
                Return Me.CNCFSP_IDField
            End Get
            Set
                ' Integer.Equals compares values, so assigning 7 over a stored 7 raises nothing;
                ' only a different number stores and notifies.
                If (Me.CNCFSP_IDField.Equals(value) <> true) Then
                    Me.CNCFSP_IDField = value
                    Me.RaisePropertyChanged("CNCFSP_ID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ChangeType() As String
            Get
                Return Me.ChangeTypeField
            End Get
            Set
                ' ReferenceEquals compares string instances, not text. Two separately built
                ' strings that both read "ADD" count as a change and raise PropertyChanged, while
                ' Nothing assigned over Nothing raises nothing.
                If (Object.ReferenceEquals(Me.ChangeTypeField, value) <> true) Then
                    Me.ChangeTypeField = value
                    Me.RaisePropertyChanged("ChangeType")
                End If
            End Set
        End Property
        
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
        Public Property SoftwarePartnerID() As Integer
            Get
                Return Me.SoftwarePartnerIDField
            End Get
            Set
                If (Me.SoftwarePartnerIDField.Equals(value) <> true) Then
                    Me.SoftwarePartnerIDField = value
                    Me.RaisePropertyChanged("SoftwarePartnerID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' No member uses Order 1. Only the relative order of the values matters, so the gap does
        ''' not change the sequence.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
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
        Public Property CreatedDT() As System.Nullable(Of Date)
            Get
                Return Me.CreatedDTField
            End Get
            Set
                ' Nullable(Of Date).Equals treats Nothing as equal to Nothing and unequal to any
                ' date. Two dates compare by ticks alone, ignoring Kind, so a Utc value replacing
                ' a Local value with the same ticks raises nothing.
                If (Me.CreatedDTField.Equals(value) <> true) Then
                    Me.CreatedDTField = value
                    Me.RaisePropertyChanged("CreatedDT")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
        Public Property Note() As String
            Get
                Return Me.NoteField
            End Get
            Set
                ' The note text follows the same instance rule as the other strings. Reassigning
                ' an equal but different string still notifies listeners.
                If (Object.ReferenceEquals(Me.NoteField, value) <> true) Then
                    Me.NoteField = value
                    Me.RaisePropertyChanged("Note")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
        Public Property NoteDate() As System.Nullable(Of Date)
            Get
                Return Me.NoteDateField
            End Get
            Set
                ' The same Nullable rule holds here: clearing a set NoteDate to Nothing counts as
                ' a change and notifies.
                If (Me.NoteDateField.Equals(value) <> true) Then
                    Me.NoteDateField = value
                    Me.RaisePropertyChanged("NoteDate")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=7)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=9)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=10)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=11)>  _
        Public Property SyncID() As System.Nullable(Of Long)
            Get
                Return Me.SyncIDField
            End Get
            Set
                ' Nullable(Of Long).Equals makes 0 and Nothing unequal, so setting 0 over Nothing
                ' stores 0 and raises PropertyChanged.
                If (Me.SyncIDField.Equals(value) <> true) Then
                    Me.SyncIDField = value
                    Me.RaisePropertyChanged("SyncID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=12)>  _
        Public Property DTSent2RALRIRENFromSP() As System.Nullable(Of Date)
            Get
                Return Me.DTSent2RALRIRENFromSPField
            End Get
            Set
                If (Me.DTSent2RALRIRENFromSPField.Equals(value) <> true) Then
                    Me.DTSent2RALRIRENFromSPField = value
                    Me.RaisePropertyChanged("DTSent2RALRIRENFromSP")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Each data-member setter raises this event only after storing the new value, so a handler
        ''' that reads the property sees the new value. The name passed is the property's own name.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' RaiseEvent does nothing when there are no handlers, so an object nobody listens to
            ' can still be set. Protected lets a derived class raise the event for its own
            ' members.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace
