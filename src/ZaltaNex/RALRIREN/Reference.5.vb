' Declares the serializable shapes for payment terms, price levels, per-item price level rows and
' purchase orders exchanged through a data-contract service, each keeping its values in a private
' field behind a property of the same stem. Each setter except ExtensionData's compares the
' incoming value with the stored one, and only on a difference stores it and then calls
' RaisePropertyChanged, which raises PropertyChanged carrying the property's name. Integer, Date,
' Decimal, Boolean and Nullable members compare with Equals, while String and List members compare
' by reference. PriceLevelInfoFromQB extends PriceLevelFromQB with a list of
' PriceLevelPerItemFromQB rows, and PurchaseOrderInfoFromQB extends PurchaseOrderHeaderFromQB with
' custom-field and line lists; both reuse the base class's notification path rather than declaring
' their own event. Elements the contract does not know are held in ExtensionData, so a received
' object can be sent back without losing them.
Option Strict On
Option Explicit On


Namespace ZaltaNex.RALRIREN
    
    ''' <summary>
    ''' Contract name PaymentTermFromQB in the LinqModel contract namespace; element names default
    ''' to the property names, so renaming a property changes the wire format. Serializable also
    ''' lets field-based formatters copy the private *Field members directly, and
    ''' DebuggerStepThrough makes the debugger step over these accessors instead of into them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="PaymentTermFromQB", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN.LinqModel"),  _
     System.SerializableAttribute()>  _
    Public Class PaymentTermFromQB
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' NonSerialized keeps this bag out of field-based serialization; it is filled and read
        ''' only through the ExtensionData property on the data contract path.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets a field-based stream that lacks this member still deserialize; the
        ''' field then keeps its default, 0 for CompanyID.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PaymentTermListIDField As String
        
        ''' <summary>
        ''' Unlike DeletedDT and the CISM dates, this Date cannot be Nothing, so when its element is
        ''' absent it stays at the default zero-tick Date, which callers cannot tell apart from a
        ''' real value.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedDTField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedDTField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NameField As String
        
        ''' <summary>
        ''' Three states: Nothing when the sender gave no value, True or False otherwise.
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
        ''' Non-nullable, so a missing PTFQB_ID reads back as 0 rather than Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PTFQB_IDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TypeField As String
        
        ''' <summary>
        ''' The day counts below are Nullable(Of Integer), so an absent element gives Nothing rather
        ''' than 0, which keeps "not set" distinct from "zero days".
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StdDueDaysField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StdDiscountDaysField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DiscountPctField As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DDDayOfMonthDueField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DDDueNextMonthDaysField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DDDiscountDayOfMonthField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' Receives the elements the serializer could not match to a DataMember; XmlIgnore keeps
        ''' XmlSerializer from writing it and Browsable(false) hides it from property grids.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false),  _
         Global.System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                ' Assigned straight through with no change test and no PropertyChanged, so
                ' replacing the bag is invisible to subscribers.
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' DataMember without Order; members lacking an Order are placed first and sorted by name,
        ''' so CompanyID then PaymentTermListID come before CreatedDT (Order 2) on the wire.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CompanyID() As Integer
            Get
                Return Me.CompanyIDField
            End Get
            Set
                ' Integer.Equals gives a value test: with 5 stored, setting 5 does nothing,
                ' setting 7 stores 7 and raises "CompanyID".
                If (Me.CompanyIDField.Equals(value) <> true) Then
                    Me.CompanyIDField = value
                    ' Runs after the field is written, so a handler reading CompanyID sees the new
                    ' value; the literal must match the property name exactly or name-based
                    ' listeners miss the change.
                    Me.RaisePropertyChanged("CompanyID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property PaymentTermListID() As String
            Get
                Return Me.PaymentTermListIDField
            End Get
            Set
                ' Strings compare by reference: the same text in a different String instance
                ' counts as a change, so "Net 30" read from a second message raises
                ' "PaymentTermListID" again, while reassigning the same instance or Nothing over
                ' Nothing raises nothing.
                If (Object.ReferenceEquals(Me.PaymentTermListIDField, value) <> true) Then
                    Me.PaymentTermListIDField = value
                    Me.RaisePropertyChanged("PaymentTermListID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Ordered members follow the unordered ones in ascending Order, here 2 through 16; both
        ''' ends must agree on this sequence, so changing a number changes the expected element
        ''' order.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
        Public Property CreatedDT() As Date
            Get
                Return Me.CreatedDTField
            End Get
            Set
                ' Date.Equals compares ticks only, so a value for the same instant that differs
                ' only in Kind is treated as unchanged and the stored value keeps its old Kind.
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
                ' Same reference test as PaymentTermListID: an equal Name in a new String instance
                ' is stored and announced.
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
                ' Nullable Equals treats Nothing and Nothing as equal but Nothing and False as
                ' different, so setting False on a fresh object stores it and raises "IsActive".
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
                ' Nothing means no deletion time is recorded; moving from Nothing to a date, or
                ' back, raises "DeletedDT", while repeating the same instant does not.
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
                ' Same Nullable(Of Date) test as DeletedDT, so only a change of instant or of
                ' presence is announced.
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
        Public Property PTFQB_ID() As Integer
            Get
                Return Me.PTFQB_IDField
            End Get
            Set
                ' Integer value test: 0 to 12 raises "PTFQB_ID", 12 to 12 does not.
                If (Me.PTFQB_IDField.Equals(value) <> true) Then
                    Me.PTFQB_IDField = value
                    Me.RaisePropertyChanged("PTFQB_ID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=10)>  _
        Public Property Type() As String
            Get
                Return Me.TypeField
            End Get
            Set
                ' Compared by reference, like the other String members.
                If (Object.ReferenceEquals(Me.TypeField, value) <> true) Then
                    Me.TypeField = value
                    Me.RaisePropertyChanged("Type")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=11)>  _
        Public Property StdDueDays() As System.Nullable(Of Integer)
            Get
                Return Me.StdDueDaysField
            End Get
            Set
                ' Trace: from Nothing, setting 30 stores it and raises "StdDueDays"; setting 30
                ' again finds Equals true and skips both the store and the event.
                If (Me.StdDueDaysField.Equals(value) <> true) Then
                    Me.StdDueDaysField = value
                    Me.RaisePropertyChanged("StdDueDays")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=12)>  _
        Public Property StdDiscountDays() As System.Nullable(Of Integer)
            Get
                Return Me.StdDiscountDaysField
            End Get
            Set
                If (Me.StdDiscountDaysField.Equals(value) <> true) Then
                    Me.StdDiscountDaysField = value
                    Me.RaisePropertyChanged("StdDiscountDays")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=13)>  _
        Public Property DiscountPct() As System.Nullable(Of Decimal)
            Get
                Return Me.DiscountPctField
            End Get
            Set
                ' Decimal equality is by value, so with 2.0 stored, setting 2.00 counts as no
                ' change: no event, and the field keeps the old scale, still formatting as "2.0".
                If (Me.DiscountPctField.Equals(value) <> true) Then
                    Me.DiscountPctField = value
                    Me.RaisePropertyChanged("DiscountPct")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=14)>  _
        Public Property DDDayOfMonthDue() As System.Nullable(Of Integer)
            Get
                Return Me.DDDayOfMonthDueField
            End Get
            Set
                ' No range check is made, so any Integer, including 0 or 40, is stored and
                ' announced exactly as given.
                If (Me.DDDayOfMonthDueField.Equals(value) <> true) Then
                    Me.DDDayOfMonthDueField = value
                    Me.RaisePropertyChanged("DDDayOfMonthDue")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=15)>  _
        Public Property DDDueNextMonthDays() As System.Nullable(Of Integer)
            Get
                Return Me.DDDueNextMonthDaysField
            End Get
            Set
                ' Same Nullable(Of Integer) value test as DDDayOfMonthDue.
                If (Me.DDDueNextMonthDaysField.Equals(value) <> true) Then
                    Me.DDDueNextMonthDaysField = value
                    Me.RaisePropertyChanged("DDDueNextMonthDays")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=16)>  _
        Public Property DDDiscountDayOfMonth() As System.Nullable(Of Integer)
            Get
                Return Me.DDDiscountDayOfMonthField
            End Get
            Set
                If (Me.DDDiscountDayOfMonthField.Equals(value) <> true) Then
                    Me.DDDiscountDayOfMonthField = value
                    Me.RaisePropertyChanged("DDDiscountDayOfMonth")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Backing event for INotifyPropertyChanged; every setter in this class that changes a
        ''' value reports through it.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' RaiseEvent does nothing when no handler is attached, so no null test is needed; handlers
        ''' run synchronously before the setter returns, and an exception from one leaves the caller
        ''' with the field already updated.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Contract PriceLevelInfoFromQB lives in the RALRIREN contract namespace, not the LinqModel
    ''' one of its base; on the wire all PriceLevelFromQB members come first in the base namespace,
    ''' followed by PriceLevelPerItemDetails.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="PriceLevelInfoFromQB", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN"),  _
     System.SerializableAttribute()>  _
    Public Class PriceLevelInfoFromQB
        Inherits ZaltaNex.RALRIREN.PriceLevelFromQB
        
        ''' <summary>
        ''' Holds one PriceLevelPerItemFromQB per item row; Nothing when the sender gave no list.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PriceLevelPerItemDetailsField As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PriceLevelPerItemFromQB)
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property PriceLevelPerItemDetails() As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PriceLevelPerItemFromQB)
            Get
                Return Me.PriceLevelPerItemDetailsField
            End Get
            Set
                ' Reference test on the list: adding or removing items in the existing list raises
                ' nothing, and only assigning another list instance, or Nothing, stores it and
                ' raises "PriceLevelPerItemDetails" through the base class's protected
                ' RaisePropertyChanged.
                If (Object.ReferenceEquals(Me.PriceLevelPerItemDetailsField, value) <> true) Then
                    Me.PriceLevelPerItemDetailsField = value
                    Me.RaisePropertyChanged("PriceLevelPerItemDetails")
                End If
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' KnownType(PriceLevelInfoFromQB) lets the serializer accept and produce that subclass
    ''' wherever a PriceLevelFromQB is declared, marking the element with its actual type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="PriceLevelFromQB", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN.LinqModel"),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(ZaltaNex.RALRIREN.PriceLevelInfoFromQB)),  _
     System.SerializableAttribute()>  _
    Public Class PriceLevelFromQB
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PriceLevelListIDField As String
        
        ''' <summary>
        ''' Non-nullable like PaymentTermFromQB's CreatedDT: an absent element leaves the zero-tick
        ''' default.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedDTField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedDTField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PriceLevelNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PriceLevelTypeField As String
        
        ''' <summary>
        ''' Nullable, so Nothing separates "no fixed percentage" from 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PriceLevelFixedPercentageField As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IsActiveField As System.Nullable(Of Boolean)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeletedDTField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedInCISMDTField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedInCISMDTField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Non-nullable, so an absent PLFQB_ID reads back as 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PLFQB_IDField As Integer
        
        <Global.System.ComponentModel.BrowsableAttribute(false),  _
         Global.System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Unordered members come first, sorted by name: CompanyID, then PriceLevelListID, then
        ''' CreatedDT (Order 2) through PLFQB_ID (Order 11).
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
        Public Property PriceLevelListID() As String
            Get
                Return Me.PriceLevelListIDField
            End Get
            Set
                ' Reference comparison on the identifier string, as in PaymentTermFromQB.
                If (Object.ReferenceEquals(Me.PriceLevelListIDField, value) <> true) Then
                    Me.PriceLevelListIDField = value
                    Me.RaisePropertyChanged("PriceLevelListID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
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
        Public Property PriceLevelName() As String
            Get
                Return Me.PriceLevelNameField
            End Get
            Set
                ' An equal name in a new String instance still raises "PriceLevelName".
                If (Object.ReferenceEquals(Me.PriceLevelNameField, value) <> true) Then
                    Me.PriceLevelNameField = value
                    Me.RaisePropertyChanged("PriceLevelName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
        Public Property PriceLevelType() As String
            Get
                Return Me.PriceLevelTypeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PriceLevelTypeField, value) <> true) Then
                    Me.PriceLevelTypeField = value
                    Me.RaisePropertyChanged("PriceLevelType")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
        Public Property PriceLevelFixedPercentage() As System.Nullable(Of Decimal)
            Get
                Return Me.PriceLevelFixedPercentageField
            End Get
            Set
                ' Decimal value test: 10 and 10.00 are equal, so the second assignment is ignored
                ' and the first scale is kept.
                If (Me.PriceLevelFixedPercentageField.Equals(value) <> true) Then
                    Me.PriceLevelFixedPercentageField = value
                    Me.RaisePropertyChanged("PriceLevelFixedPercentage")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=7)>  _
        Public Property IsActive() As System.Nullable(Of Boolean)
            Get
                Return Me.IsActiveField
            End Get
            Set
                ' Nullable(Of Boolean): Nothing to True or False raises "IsActive"; False to False
                ' does not.
                If (Me.IsActiveField.Equals(value) <> true) Then
                    Me.IsActiveField = value
                    Me.RaisePropertyChanged("IsActive")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=11)>  _
        Public Property PLFQB_ID() As Integer
            Get
                Return Me.PLFQB_IDField
            End Get
            Set
                ' Integer value test, like CompanyID.
                If (Me.PLFQB_IDField.Equals(value) <> true) Then
                    Me.PLFQB_IDField = value
                    Me.RaisePropertyChanged("PLFQB_ID")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected so subclasses such as PriceLevelInfoFromQB report their own members through
        ''' this one PropertyChanged event.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Contract PriceLevelPerItemFromQB; unlike the other two entities, CreatedDT and ModifiedDT
    ''' here are Nullable, so an absent element gives Nothing rather than a zero-tick Date.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="PriceLevelPerItemFromQB", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN.LinqModel"),  _
     System.SerializableAttribute()>  _
    Public Class PriceLevelPerItemFromQB
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Non-nullable, so a missing CompanyID reads back as 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PriceLevelListIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PriceLevelNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IsActiveField As System.Nullable(Of Boolean)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ItemRefListIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ItemRefFullNameField As String
        
        ''' <summary>
        ''' Nullable, so Nothing means no custom price, distinct from a price of 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CustomPriceField As System.Nullable(Of Decimal)
        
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
        
        <Global.System.ComponentModel.BrowsableAttribute(false),  _
         Global.System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' CompanyID, PriceLevelListID and PriceLevelName carry no Order, so they are written first
        ''' in that name order, ahead of IsActive (Order 3) through ModifiedInCISMDT (Order 11).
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
        Public Property PriceLevelListID() As String
            Get
                Return Me.PriceLevelListIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PriceLevelListIDField, value) <> true) Then
                    Me.PriceLevelListIDField = value
                    Me.RaisePropertyChanged("PriceLevelListID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property PriceLevelName() As String
            Get
                Return Me.PriceLevelNameField
            End Get
            Set
                ' Reference test: the same name text in a new String instance is stored and
                ' announced.
                If (Object.ReferenceEquals(Me.PriceLevelNameField, value) <> true) Then
                    Me.PriceLevelNameField = value
                    Me.RaisePropertyChanged("PriceLevelName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
        Public Property IsActive() As System.Nullable(Of Boolean)
            Get
                Return Me.IsActiveField
            End Get
            Set
                If (Me.IsActiveField.Equals(value) <> true) Then
                    Me.IsActiveField = value
                    Me.RaisePropertyChanged("IsActive")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
        Public Property ItemRefListID() As String
            Get
                Return Me.ItemRefListIDField
            End Get
            Set
                ' The item reference identifier follows the same reference rule as the other
                ' strings.
                If (Object.ReferenceEquals(Me.ItemRefListIDField, value) <> true) Then
                    Me.ItemRefListIDField = value
                    Me.RaisePropertyChanged("ItemRefListID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
        Public Property CustomPrice() As System.Nullable(Of Decimal)
            Get
                Return Me.CustomPriceField
            End Get
            Set
                ' Trace: from Nothing, 19.99 stores and raises "CustomPrice"; 19.990 afterwards
                ' equals 19.99 by value, so nothing is stored and the old scale stays.
                If (Me.CustomPriceField.Equals(value) <> true) Then
                    Me.CustomPriceField = value
                    Me.RaisePropertyChanged("CustomPrice")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=7)>  _
        Public Property CreatedDT() As System.Nullable(Of Date)
            Get
                Return Me.CreatedDTField
            End Get
            Set
                ' Nullable Date test: moving between Nothing and a value, or to a different
                ' instant, raises "CreatedDT"; a value for the same instant with another Kind does
                ' not.
                If (Me.CreatedDTField.Equals(value) <> true) Then
                    Me.CreatedDTField = value
                    Me.RaisePropertyChanged("CreatedDT")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=9)>  _
        Public Property DeletedDT() As System.Nullable(Of Date)
            Get
                Return Me.DeletedDTField
            End Get
            Set
                ' Same presence-or-instant rule as CreatedDT in this class.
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
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Single notification path for this class; setters pass their own property name.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Contract PurchaseOrderInfoFromQB in the RALRIREN contract namespace; its two lists are
    ''' written after every PurchaseOrderHeaderFromQB member, and since neither has an Order they
    ''' appear by name, HeaderCustomFields then Lines.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="PurchaseOrderInfoFromQB", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN"),  _
     System.SerializableAttribute()>  _
    Public Class PurchaseOrderInfoFromQB
        Inherits ZaltaNex.RALRIREN.PurchaseOrderHeaderFromQB
        
        ''' <summary>
        ''' Nothing when no custom fields were sent; otherwise one entry per header custom field.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private HeaderCustomFieldsField As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PurchaseOrderHeaderCustomFieldFromQB)
        
        ''' <summary>
        ''' Nothing when no lines were sent; otherwise one POLineFromQB per order line.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LinesField As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.POLineFromQB)
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property HeaderCustomFields() As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PurchaseOrderHeaderCustomFieldFromQB)
            Get
                Return Me.HeaderCustomFieldsField
            End Get
            Set
                ' Reference test: editing items inside the current list is not announced; only a
                ' new list instance, or Nothing, raises "HeaderCustomFields".
                If (Object.ReferenceEquals(Me.HeaderCustomFieldsField, value) <> true) Then
                    Me.HeaderCustomFieldsField = value
                    Me.RaisePropertyChanged("HeaderCustomFields")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Lines() As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.POLineFromQB)
            Get
                Return Me.LinesField
            End Get
            Set
                ' Same reference rule as HeaderCustomFields; Me.RaisePropertyChanged resolves to
                ' the member PurchaseOrderHeaderFromQB makes available, since this class declares
                ' none.
                If (Object.ReferenceEquals(Me.LinesField, value) <> true) Then
                    Me.LinesField = value
                    Me.RaisePropertyChanged("Lines")
                End If
            End Set
        End Property
    End Class
    
End Namespace
