Namespace ZaltaNex.RALRIREN
    
    ''' <summary>
    ''' Wire contract for one customer type, the counterpart of JobTypeFromQB.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="CustomerTypeFromQB", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN.LinqModel")>  _
    Public Class CustomerTypeFromQB
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Keeps undeclared elements from an incoming message so they are written back out when the
        ''' object is serialized again. It is excluded from the binary formatter path only.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' With OptionalField, a binary stream written without this member still loads; the member
        ''' keeps its type default.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CustomerTypeListIDField As String
        
        ''' <summary>
        ''' CreatedDT and ModifiedDT are plain Date values, unlike the Nullable dates below. A
        ''' message without them leaves Date.MinValue (0001-01-01 00:00:00), and a reader cannot
        ''' tell that apart from a stored value.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedDTField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedDTField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FullNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ParentCustomerTypeListIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ParentCustomerTypeFullNameField As String
        
        ''' <summary>
        ''' Three states: True, False, or Nothing when the sender gave no active flag.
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
        ''' CTFQB_ID is declared last and also carries the highest Order (12), so it is written
        ''' last.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CTFQB_IDField As Integer
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' CompanyID and CustomerTypeListID have no Order. They are written before every ordered
        ''' member, in name order, and CreatedDT (Order 2) follows them.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CompanyID() As Integer
            Get
                Return Me.CompanyIDField
            End Get
            Set
                ' An equal Integer causes no event, so assigning a CompanyID that is already
                ' stored is silent.
                If (Me.CompanyIDField.Equals(value) <> true) Then
                    Me.CompanyIDField = value
                    Me.RaisePropertyChanged("CompanyID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CustomerTypeListID() As String
            Get
                Return Me.CustomerTypeListIDField
            End Get
            Set
                ' Strings are compared by instance: a new string with the same text still counts
                ' as a change and notifies, while Nothing over Nothing does not.
                If (Object.ReferenceEquals(Me.CustomerTypeListIDField, value) <> true) Then
                    Me.CustomerTypeListIDField = value
                    Me.RaisePropertyChanged("CustomerTypeListID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
        Public Property CreatedDT() As Date
            Get
                Return Me.CreatedDTField
            End Get
            Set
                ' Date.Equals compares ticks and ignores Kind. A Local and a Utc value with equal
                ' ticks are therefore the same here, and nothing is raised.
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
        Public Property ParentCustomerTypeListID() As String
            Get
                Return Me.ParentCustomerTypeListIDField
            End Get
            Set
                ' The parent reference follows the same instance test. Setting it to Nothing over
                ' a stored ID raises PropertyChanged once.
                If (Object.ReferenceEquals(Me.ParentCustomerTypeListIDField, value) <> true) Then
                    Me.ParentCustomerTypeListIDField = value
                    Me.RaisePropertyChanged("ParentCustomerTypeListID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=7)>  _
        Public Property ParentCustomerTypeFullName() As String
            Get
                Return Me.ParentCustomerTypeFullNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ParentCustomerTypeFullNameField, value) <> true) Then
                    Me.ParentCustomerTypeFullNameField = value
                    Me.RaisePropertyChanged("ParentCustomerTypeFullName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)>  _
        Public Property IsActive() As System.Nullable(Of Boolean)
            Get
                Return Me.IsActiveField
            End Get
            Set
                ' Nullable(Of Boolean).Equals makes Nothing unequal to False, so changing an unset
                ' flag to False notifies, while False over False does not.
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
                ' A DeletedDT moving from Nothing to a date notifies. Assigning the same date
                ' again is silent.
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=12)>  _
        Public Property CTFQB_ID() As Integer
            Get
                Return Me.CTFQB_IDField
            End Get
            Set
                If (Me.CTFQB_IDField.Equals(value) <> true) Then
                    Me.CTFQB_IDField = value
                    Me.RaisePropertyChanged("CTFQB_ID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Raised by every data-member setter, after the backing field holds the new value;
        ''' ExtensionData never raises it.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' With no handlers attached, RaiseEvent is a no-op. A derived class can call this
            ' routine for members it adds.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace
