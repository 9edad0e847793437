' Data-contract classes carry sales order change data and line custom-field values between a
' service and this client. Each property keeps its value in a private backing field, and its
' setter raises PropertyChanged only when the incoming value differs from the stored one.
' SalesOrderLineCustomFieldFromQB stands alone and implements change notification itself.
' SalesOrderTableChangesFromSP extends the header change type with a list of header custom fields
' and a list of lines. Option Strict forces explicit conversions, and Option Explicit requires
' every variable to be declared.
Option Strict On
Option Explicit On


Namespace ZaltaNex.RALRIREN
    
    ''' <summary>
    ''' The contract Name and Namespace must match the service's contract exactly, or the serializer
    ''' will not bind incoming elements to this type. This type uses the RALRIREN.LinqModel namespace,
    ''' while SalesOrderTableChangesFromSP uses RALRIREN.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="SalesOrderLineCustomFieldFromQB", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN.LinqModel"),  _
     System.SerializableAttribute()>  _
    Public Class SalesOrderLineCustomFieldFromQB
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds any received elements that match no data member, so they can be written back out
        ''' when the object is serialized again; NonSerialized keeps it out of binary serialization,
        ''' which the Serializable attribute otherwise enables.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets binary deserialization succeed when the stream lacks this field,
        ''' leaving it at its default of 0 or Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SalesOrderLineTxnHeaderIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SalesOrderLineTxnLineIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DataExtNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DataExtTypeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DataExtValueField As String
        
        ''' <summary>
        ''' Nullable so that a missing deleted date is Nothing, whereas CreatedDT and ModifiedDT are
        ''' plain Date and read as Date.MinValue when never set.
        ''' </summary>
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
        
        ''' <summary>
        ''' Browsable(false) hides this from designers and property grids; unlike the data
        ''' properties, its setter assigns unconditionally and raises no notification.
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
        ''' Members with no Order are serialized first, alphabetically: CompanyID,
        ''' SalesOrderLineTxnHeaderID, SalesOrderLineTxnLineID; the members with Order 3 through 10
        ''' follow in ascending order.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CompanyID() As Integer
            Get
                Return Me.CompanyIDField
            End Get
            Set
                ' Value comparison on Integer, so setting 5 when the field already holds 5 raises
                ' nothing.
                If (Me.CompanyIDField.Equals(value) <> true) Then
                    Me.CompanyIDField = value
                    Me.RaisePropertyChanged("CompanyID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SalesOrderLineTxnHeaderID() As String
            Get
                Return Me.SalesOrderLineTxnHeaderIDField
            End Get
            Set
                ' ReferenceEquals compares string instances, not text, so a different string
                ' object with the same characters still counts as a change and raises the event;
                ' Nothing over Nothing raises nothing.
                If (Object.ReferenceEquals(Me.SalesOrderLineTxnHeaderIDField, value) <> true) Then
                    Me.SalesOrderLineTxnHeaderIDField = value
                    Me.RaisePropertyChanged("SalesOrderLineTxnHeaderID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SalesOrderLineTxnLineID() As String
            Get
                Return Me.SalesOrderLineTxnLineIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SalesOrderLineTxnLineIDField, value) <> true) Then
                    Me.SalesOrderLineTxnLineIDField = value
                    Me.RaisePropertyChanged("SalesOrderLineTxnLineID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order places this element after the three unordered members when written and expects it
        ''' there when read.
        ''' </summary>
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
        Public Property DeletedDT() As System.Nullable(Of Date)
            Get
                Return Me.DeletedDTField
            End Get
            Set
                ' Nullable equality treats two Nothing values as equal, so no event is raised;
                ' Nothing against any date, or two different dates, counts as a change.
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
                ' Date equality compares ticks, so the same day at 09:00 and at 09:01 counts as a
                ' change and raises the event.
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
                ' Same Nullable rule as DeletedDT: Nothing over Nothing is silent, and any other
                ' difference notifies.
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
        ''' Listeners such as data bindings subscribe here; every setter above routes through
        ''' RaisePropertyChanged to reach them.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' With no handlers attached, RaiseEvent does nothing. The name passed in is a literal from
        ''' each setter and must match the property name exactly, or bound listeners will not
        ''' refresh that property.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Extends the header change type, so it serializes the inherited members plus the two lists
    ''' below, under the RALRIREN contract namespace rather than RALRIREN.LinqModel.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="SalesOrderTableChangesFromSP", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN"),  _
     System.SerializableAttribute()>  _
    Public Class SalesOrderTableChangesFromSP
        Inherits ZaltaNex.RALRIREN.SalesOrderHeaderChangesFromSP
        
        ''' <summary>
        ''' Left at Nothing when the incoming data omits it, so readers must check for Nothing
        ''' before enumerating.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private HeaderCustomFieldsField As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderHeaderCustomFieldChangesFromSP)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LinesField As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SOLineChangesFromSP)
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property HeaderCustomFields() As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderHeaderCustomFieldChangesFromSP)
            Get
                Return Me.HeaderCustomFieldsField
            End Get
            Set
                ' Only assigning a different list instance notifies; adding to or removing from
                ' the current list keeps the same reference and raises nothing.
                If (Object.ReferenceEquals(Me.HeaderCustomFieldsField, value) <> true) Then
                    Me.HeaderCustomFieldsField = value
                    ' RaisePropertyChanged is not declared in this class, so this call reaches the
                    ' one inherited from SalesOrderHeaderChangesFromSP.
                    Me.RaisePropertyChanged("HeaderCustomFields")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Lines() As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SOLineChangesFromSP)
            Get
                Return Me.LinesField
            End Get
            Set
                ' Same reference rule as HeaderCustomFields: replacing the Lines list notifies,
                ' but changing its contents in place does not.
                If (Object.ReferenceEquals(Me.LinesField, value) <> true) Then
                    Me.LinesField = value
                    Me.RaisePropertyChanged("Lines")
                End If
            End Set
        End Property
    End Class
    
End Namespace
