' Data contract types that carry records between a service and this client: a shipping-method
' record, and a sales transaction that adds custom header fields and line items to a header type.
' Each property stores into a private backing field. Each data member setter compares the incoming
' value with that field and calls RaisePropertyChanged only when it counts as a change, so
' listeners are not told about assignments that change nothing. Members that a payload lacks keep
' their type defaults. For ShipMethodFromQB, members the contract does not know are kept in
' ExtensionData so they survive a read-modify-write round trip.
Option Strict On
Option Explicit On

Imports System.Runtime.Serialization

Namespace ZaltaNex.RALRIREN
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="ShipMethodFromQB", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN.LinqModel")>  _
    Partial Public Class ShipMethodFromQB
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' NonSerialized keeps this out of the Serializable (binary) formatter; only the data
        ''' contract serializer fills and reads it through ExtensionData.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets the Serializable formatter read streams that lack this field instead
        ''' of failing; the field then keeps its default, 0 for this Integer.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ShipMethodListIDField As String
        
        ''' <summary>
        ''' Because this field is a plain Date, a missing value leaves the type default of midnight,
        ''' 1 January 0001, rather than Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedDTField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedDTField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NameField As String
        
        ''' <summary>
        ''' Being nullable, IsActive has a third state, Nothing, besides True and False.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IsActiveField As System.Nullable(Of Boolean)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeletedDTField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedInCISMDTField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedInCISMDTField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SMFQB_IDField As Integer
        
        ''' <summary>
        ''' Browsable(False) hides this from property grids, and its setter raises no
        ''' PropertyChanged, unlike the data members below.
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
        ''' Members without an Order are written first, alphabetically, and then members by
        ''' ascending Order, so the element sequence is CompanyID, ShipMethodListID, CreatedDT (2)
        ''' and on through SMFQB_ID (9).
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CompanyID() As Integer
            Get
                Return Me.CompanyIDField
            End Get
            Set
                ' Equals on an Integer compares values, so assigning 0 to a fresh object, whose
                ' field is already 0, raises no event.
                If (Me.CompanyIDField.Equals(value) <> true) Then
                    Me.CompanyIDField = value
                    Me.RaisePropertyChanged("CompanyID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ShipMethodListID() As String
            Get
                Return Me.ShipMethodListIDField
            End Get
            Set
                ' ReferenceEquals compares instances, not text. A different String object holding
                ' the same characters still counts as a change and raises the event; reassigning
                ' the same instance, or Nothing over Nothing, does not.
                If (Object.ReferenceEquals(Me.ShipMethodListIDField, value) <> true) Then
                    Me.ShipMethodListIDField = value
                    Me.RaisePropertyChanged("ShipMethodListID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
        Public Property CreatedDT() As Date
            Get
                Return Me.CreatedDTField
            End Get
            Set
                ' Date.Equals compares ticks, so two dates that show the same time but differ
                ' below a second still count as a change.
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
                ' Same instance check as ShipMethodListID, so an equal but separately built name
                ' string still notifies.
                If (Object.ReferenceEquals(Me.NameField, value) <> true) Then
                    Me.NameField = value
                    Me.RaisePropertyChanged("Name")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
        Public Property IsActive() As System.Nullable(Of Boolean)
            Get
                Return Me.IsActiveField
            End Get
            Set
                ' Nullable Equals treats two Nothing values as equal and otherwise compares the
                ' values, so Nothing to Nothing is silent while Nothing to False raises the event.
                If (Me.IsActiveField.Equals(value) <> true) Then
                    Me.IsActiveField = value
                    Me.RaisePropertyChanged("IsActive")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
        Public Property DeletedDT() As System.Nullable(Of Date)
            Get
                Return Me.DeletedDTField
            End Get
            Set
                ' Changing DeletedDT from a date back to Nothing is a change and notifies.
                If (Me.DeletedDTField.Equals(value) <> true) Then
                    Me.DeletedDTField = value
                    Me.RaisePropertyChanged("DeletedDT")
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
        Public Property SMFQB_ID() As Integer
            Get
                Return Me.SMFQB_IDField
            End Get
            Set
                ' SMFQB_ID has the highest Order, so it is the last element written for this type.
                If (Me.SMFQB_IDField.Equals(value) <> true) Then
                    Me.SMFQB_IDField = value
                    Me.RaisePropertyChanged("SMFQB_ID")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' RaiseEvent with no subscribers does nothing. Every setter calls this after writing
            ' the field, so a handler that reads the property sees the new value.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="SalesTransactionInfoFromQB", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
    Partial Public Class SalesTransactionInfoFromQB
        Inherits SalesTransactionHeaderFromQB
        
        ''' <summary>
        ''' This contract uses the RALRIREN namespace, while ShipMethodFromQB uses RALRIREN.LinqModel;
        ''' each name and namespace must match the service's or the data will not map.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private HeaderCustomFieldsField As System.Collections.Generic.List(Of SalesTransactionHeaderCustomFieldFromQB)
        
        ''' <summary>
        ''' The data contract serializer writes base type members before these. Here the two
        ''' unordered members follow alphabetically: HeaderCustomFields, then Lines.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LinesField As System.Collections.Generic.List(Of STLineFromQB)
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property HeaderCustomFields() As System.Collections.Generic.List(Of SalesTransactionHeaderCustomFieldFromQB)
            Get
                Return Me.HeaderCustomFieldsField
            End Get
            Set
                ' ReferenceEquals on a list means adding, removing or editing items in the current
                ' list raises nothing; only assigning another list instance, or Nothing, notifies.
                If (Object.ReferenceEquals(Me.HeaderCustomFieldsField, value) <> true) Then
                    Me.HeaderCustomFieldsField = value
                    Me.RaisePropertyChanged("HeaderCustomFields")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Lines() As System.Collections.Generic.List(Of STLineFromQB)
            Get
                Return Me.LinesField
            End Get
            Set
                ' As with HeaderCustomFields, a listener watching Lines learns only of a replaced
                ' list, not of changes made to the items inside it.
                If (Object.ReferenceEquals(Me.LinesField, value) <> true) Then
                    Me.LinesField = value
                    Me.RaisePropertyChanged("Lines")
                End If
            End Set
        End Property
    End Class
End Namespace
