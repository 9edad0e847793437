' Carries one deletion record (a company number, text saying what is deleted, an ID string and an
' optional timestamp) as a WCF data contract that is also marked Serializable for binary
' formatting. Each property setter compares the new value with its backing field and, only when
' they differ, stores it and calls RaisePropertyChanged, so bound listeners hear only real
' changes. Elements this contract does not declare are kept in ExtensionData, so they survive a
' deserialize-then-serialize round trip.
Option Strict On
Option Explicit On

Imports System.Runtime.Serialization

Namespace ZaltaNex.RALRIREN
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="DeletedRecordFromQB", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN.LinqModel"),  _
     System.SerializableAttribute()>  _
    Public Class DeletedRecordFromQB
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Excluded from binary serialization; the data contract serializer fills it through
        ''' ExtensionData with elements this contract does not declare.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets binary deserialization succeed when a stream lacks this field,
        ''' leaving it at its default: 0 here, Nothing for the other fields.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private WhatIsBeingDeletedField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private QBIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeletedDTField As System.Nullable(Of Date)
        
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
        ''' With no Order, this member and WhatIsBeingDeleted are written first, alphabetically,
        ''' ahead of QBID (Order 2) and DeletedDT (Order 3).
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
        Public Property WhatIsBeingDeleted() As String
            Get
                Return Me.WhatIsBeingDeletedField
            End Get
            Set
                ' Reference comparison: assigning a different string instance with equal text
                ' still stores it and raises the event.
                If (Object.ReferenceEquals(Me.WhatIsBeingDeletedField, value) <> true) Then
                    Me.WhatIsBeingDeletedField = value
                    Me.RaisePropertyChanged("WhatIsBeingDeleted")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
        Public Property DeletedDT() As System.Nullable(Of Date)
            Get
                Return Me.DeletedDTField
            End Get
            Set
                ' Nullable Equals compares values, so two Nothings or two equal dates count as
                ' unchanged and raise no event.
                If (Me.DeletedDTField.Equals(value) <> true) Then
                    Me.DeletedDTField = value
                    Me.RaisePropertyChanged("DeletedDT")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected so derived types can raise the event for their own properties; with no
        ''' subscribers, RaiseEvent does nothing.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace
