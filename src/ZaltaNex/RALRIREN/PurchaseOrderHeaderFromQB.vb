Option Strict On
Option Explicit On


Namespace ZaltaNex.RALRIREN
    
    ''' <summary>
    ''' Wire contract for a purchase order header. Name and Namespace must match what the service
    ''' declares. If either is changed, the serializer no longer recognises the incoming element and
    ''' the record cannot be read. The KnownType entry makes PurchaseOrderInfoFromQB known to the
    ''' serializer wherever this contract is in the object graph.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="PurchaseOrderHeaderFromQB", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN.LinqModel"),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(PurchaseOrderInfoFromQB))>  _
    Public Class PurchaseOrderHeaderFromQB
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' ExtensionDataObject is not marked serializable, so this field is excluded from runtime
        ''' serialization. With that formatter, any unknown members kept from the service are lost.
        ''' The data contract path still carries them through the ExtensionData property.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets a runtime-serialized stream that lacks this field still load. The
        ''' field then keeps its default value. The same rule applies to every field below.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private POHFQB_IDField As Integer
        
        ''' <summary>
        ''' CompanyIDField is a plain Integer, so a record whose data lacks this member loads with
        ''' 0. A company of 0 sent on purpose and one never sent look the same to callers, unlike
        ''' the Nullable fields further down.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer
        
        ''' <summary>
        ''' String fields such as this one start as Nothing and stay Nothing when the member is
        ''' missing, so callers must test for Nothing before calling string methods such as Trim or
        ''' Length on a property value.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TxnIDField As String
        
        ''' <summary>
        ''' Runtime serialization reads and writes these private fields directly and does not go
        ''' through the property setters. On that path no change check runs and no PropertyChanged
        ''' is raised; only the data contract path uses the setters.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VendorListIDField As String
        
        ''' <summary>
        ''' VendorListIDField and VendorNameField are stored separately. Nothing in this class keeps
        ''' them in step, so setting one leaves the other unchanged even if the pair then describes
        ''' two different vendors.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VendorNameField As String
        
        ''' <summary>
        ''' CreatedDT and ModifiedDT are plain Date, not Nullable. If the service omits them they
        ''' stay at Date.MinValue rather than Nothing, so a missing date and an unset one cannot be
        ''' told apart.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedDTField As Date
        
        ''' <summary>
        ''' On a new instance ModifiedDTField already holds Date.MinValue. Assigning Date.MinValue
        ''' through the setter compares equal and raises no event, so a binding sees nothing for
        ''' that first assignment.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedDTField As Date
        
        ''' <summary>
        ''' Nullable dates stay Nothing when the service sends no value. Callers must check HasValue
        ''' before reading Value.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeletedDTField As Nullable(Of Date)
        
        ''' <summary>
        ''' When both the field and the new value hold a date, the Nullable comparison falls back to
        ''' Date.Equals, so the tick-only rule described for CreatedDT applies here too and a change
        ''' of Kind alone raises nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedInCISMDTField As Nullable(Of Date)
        
        ''' <summary>
        ''' ModifiedInCISMDTField is Nullable while ModifiedDTField is a plain Date, so the two
        ''' modified dates follow different rules for a missing value: one becomes Nothing, the
        ''' other Date.MinValue.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedInCISMDTField As Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TxnNumberField As String
        
        ''' <summary>
        ''' TxnDateField is Nullable while CreatedDTField is not. Code that copies one into the
        ''' other has to decide what to do with Nothing, because a plain Date cannot hold it and
        ''' reading Value on an empty Nullable throws InvalidOperationException.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TxnDateField As Nullable(Of Date)
        
        ''' <summary>
        ''' RefNumberField and TxnNumberField are kept as strings and never parsed here, so leading
        ''' zeros, letters and spacing survive exactly as they were assigned.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RefNumberField As String
        
        ''' <summary>
        ''' TermsRefListIDField and TermsRefFullNameField are independent; changing one raises
        ''' PropertyChanged for that property only, so a control bound to the other keeps its old
        ''' text.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TermsRefListIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TermsRefFullNameField As String
        
        ''' <summary>
        ''' No member here checks that DueDate, ExpectedDate or ShipDate fall in any order relative
        ''' to TxnDate or to each other; any such rule must be enforced by the code that sets them.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DueDateField As Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ExpectedDateField As Nullable(Of Date)
        
        ''' <summary>
        ''' ClassListIDField and ClassFullNameField follow the same separate ID and name pattern as
        ''' the vendor, terms and ship method pairs, with no code linking the two.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ClassListIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ClassFullNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FOBField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ShipDateField As Nullable(Of Date)
        
        ''' <summary>
        ''' Assigning a new ShipMethodRefListID does not clear or refresh ShipMethodRefFullName;
        ''' callers that change one must set the other themselves.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ShipMethodRefListIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ShipMethodRefFullNameField As String
        
        ''' <summary>
        ''' The vendor address is held as five free-form line fields and then city, state, postal
        ''' code, country and note, each with its own setter and event. Nothing here limits their
        ''' length or content.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VendorAddr1Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VendorAddr2Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VendorAddr3Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VendorAddr4Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VendorAddr5Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VendorCityField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VendorStateField As String
        
        ''' <summary>
        ''' Postal codes are strings, so leading zeros and letters survive unchanged; converting
        ''' them to a number elsewhere would lose both.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VendorPostalCodeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VendorCountryField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VendorNoteField As String
        
        ''' <summary>
        ''' The ship-to block repeats the vendor address layout field for field, with Orders 33 to
        ''' 42 following the vendor block's 23 to 32. Adding a field to one block does not add it to
        ''' the other.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ShipToAddr1Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ShipToAddr2Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ShipToAddr3Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ShipToAddr4Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ShipToAddr5Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ShipToCityField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ShipToStateField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ShipToPostalCodeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ShipToCountryField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ShipToNoteField As String
        
        ''' <summary>
        ''' TotalAmount is Nothing when no total was sent. That is distinct from a total of zero.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TotalAmountField As Nullable(Of Decimal)
        
        ''' <summary>
        ''' The sales tax code ListID and name are two independent strings, like the other reference
        ''' pairs; this class does not derive one from the other.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SalesTaxCodeListIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SalesTaxCodeNameField As String
        
        ''' <summary>
        ''' Three states: Nothing, False and True. Treating Nothing as False in the UI hides the
        ''' difference between an unsent flag and a cleared one.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IsManuallyClosedField As Nullable(Of Boolean)
        
        ''' <summary>
        ''' IsFullyReceivedField is not linked to IsManuallyClosedField. Both may be Nothing, False
        ''' or True in any combination, and setting one never changes or checks the other.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IsFullyReceivedField As Nullable(Of Boolean)
        
        ''' <summary>
        ''' VendorMessageField, MemoField and OtherField are free text carried through unchanged; no
        ''' setter here trims, truncates or validates them.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VendorMessageField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MemoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OtherField As String
        
        ''' <summary>
        ''' StatusField is a plain string with no check against a fixed set of values, so any
        ''' comparison callers make on it depends on the exact text, including case, that was
        ''' stored.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatusField As String
        
        ''' <summary>
        ''' Browsable(False) hides ExtensionData from property grids and designer binding lists.
        ''' During data contract deserialization the serializer stores here the elements it did not
        ''' map to any DataMember, and on serialization writes them back, so a record read and sent
        ''' again keeps members this contract does not declare.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                ' The getter returns the stored object itself; nothing in this class inspects or
                ' alters its contents.
                Return Me.extensionDataField
            End Get
            Set
                ' Unlike every other setter in this class, this one has no change check and raises
                ' no PropertyChanged, so replacing the extension data goes unnoticed by bindings.
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This member has no Order, so the serializer writes it before every member that has one.
        ''' The sequence is POHFQB_ID, then CompanyID (1), then TxnID (2), and so on up to Status
        ''' (51).
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property POHFQB_ID() As Integer
            Get
                ' Getters here return the field with no computation or conversion, and the same
                ' holds for every getter below, so reading a property never raises an event.
                Return Me.POHFQB_IDField
            End Get
            Set
                ' Integer compare by value. Setting the same number again raises no event.
                If (Me.POHFQB_IDField.Equals(value) <> true) Then
                    Me.POHFQB_IDField = value
                    ' The event fires after the field is stored, so handlers that read the
                    ' property see the new value.
                    Me.RaisePropertyChanged("POHFQB_ID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The Order values fix the element sequence on the wire. Renumbering or inserting a member
        ''' in the middle changes the message layout the service has to match.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=1)>  _
        Public Property CompanyID() As Integer
            Get
                Return Me.CompanyIDField
            End Get
            Set
                ' The data contract serializer assigns DataMember properties through these
                ' setters, so this check also runs during deserialization. A CompanyID of 0 on the
                ' wire equals the field's default, leaving the field at 0 with no event; a
                ' CompanyID of 7 differs from 0, so it is stored and the event fires once.
                If (Me.CompanyIDField.Equals(value) <> true) Then
                    Me.CompanyIDField = value
                    ' The literal must be edited by hand if the property is renamed; the compiler
                    ' does not check it against the property name.
                    Me.RaisePropertyChanged("CompanyID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' With the DataMember defaults, EmitDefaultValue is on and IsRequired is off. A TxnID of
        ''' Nothing is still written, as an element marked nil, and a message that leaves the
        ''' element out still loads with the field at Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
        Public Property TxnID() As String
            Get
                ' Nothing returned here can mean the element was missing or that it arrived marked
                ' nil; this class keeps no flag to tell the two apart.
                Return Me.TxnIDField
            End Get
            Set
                ' String setters compare references, not text. A different String instance holding
                ' the same characters still counts as a change, and PropertyChanged is raised. The
                ' event is skipped only for the same instance, or for Nothing replacing Nothing.
                If (Object.ReferenceEquals(Me.TxnIDField, value) <> true) Then
                    Me.TxnIDField = value
                    Me.RaisePropertyChanged("TxnID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
        Public Property VendorListID() As String
            Get
                Return Me.VendorListIDField
            End Get
            Set
                ' Example: the same literal assigned twice in a row passes one interned instance,
                ' so the second assignment raises nothing; text built at run time with identical
                ' characters is a new instance and raises the event again.
                If (Object.ReferenceEquals(Me.VendorListIDField, value) <> true) Then
                    Me.VendorListIDField = value
                    Me.RaisePropertyChanged("VendorListID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
        Public Property VendorName() As String
            Get
                Return Me.VendorNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.VendorNameField, value) <> true) Then
                    Me.VendorNameField = value
                    Me.RaisePropertyChanged("VendorName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
        Public Property CreatedDT() As Date
            Get
                Return Me.CreatedDTField
            End Get
            Set
                ' Date.Equals compares ticks only and ignores Kind. Assigning a Utc value with the
                ' same ticks as the stored Local value is treated as no change. The field then
                ' keeps its old Kind and raises no event.
                If (Me.CreatedDTField.Equals(value) <> true) Then
                    ' When the ticks differ, the whole value including its Kind replaces the old
                    ' one; only the equal-ticks case leaves the old Kind in place.
                    Me.CreatedDTField = value
                    Me.RaisePropertyChanged("CreatedDT")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
        Public Property ModifiedDT() As Date
            Get
                Return Me.ModifiedDTField
            End Get
            Set
                ' The setter does not compare ModifiedDT against CreatedDT, so a modified date
                ' earlier than the created date is stored as given.
                If (Me.ModifiedDTField.Equals(value) <> true) Then
                    Me.ModifiedDTField = value
                    Me.RaisePropertyChanged("ModifiedDT")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=7)>  _
        Public Property DeletedDT() As Nullable(Of Date)
            Get
                Return Me.DeletedDTField
            End Get
            Set
                ' Nullable Equals treats two Nothing values as equal and compares the dates when
                ' both have a value. Going from Nothing to a date, or back, raises the event.
                If (Me.DeletedDTField.Equals(value) <> true) Then
                    ' Example: with the field at Nothing, assigning a date stores it and raises
                    ' the event; assigning the same date again compares equal and raises nothing;
                    ' assigning Nothing then differs from the stored date, so the field is cleared
                    ' and the event fires.
                    Me.DeletedDTField = value
                    Me.RaisePropertyChanged("DeletedDT")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)>  _
        Public Property CreatedInCISMDT() As Nullable(Of Date)
            Get
                Return Me.CreatedInCISMDTField
            End Get
            Set
                ' A Nothing argument is boxed to a null reference for Nullable.Equals, and an
                ' empty field counts as equal to it, so clearing an already empty date stores
                ' nothing and raises no event.
                If (Me.CreatedInCISMDTField.Equals(value) <> true) Then
                    Me.CreatedInCISMDTField = value
                    Me.RaisePropertyChanged("CreatedInCISMDT")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=9)>  _
        Public Property ModifiedInCISMDT() As Nullable(Of Date)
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=10)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=11)>  _
        Public Property TxnDate() As Nullable(Of Date)
            Get
                Return Me.TxnDateField
            End Get
            Set
                ' TxnDate uses the same Nullable comparison as DeletedDT, so only a real move
                ' between Nothing and a date, or between two different dates, notifies bindings.
                If (Me.TxnDateField.Equals(value) <> true) Then
                    Me.TxnDateField = value
                    Me.RaisePropertyChanged("TxnDate")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=12)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=13)>  _
        Public Property TermsRefListID() As String
            Get
                Return Me.TermsRefListIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TermsRefListIDField, value) <> true) Then
                    Me.TermsRefListIDField = value
                    Me.RaisePropertyChanged("TermsRefListID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=14)>  _
        Public Property TermsRefFullName() As String
            Get
                Return Me.TermsRefFullNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TermsRefFullNameField, value) <> true) Then
                    Me.TermsRefFullNameField = value
                    Me.RaisePropertyChanged("TermsRefFullName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=15)>  _
        Public Property DueDate() As Nullable(Of Date)
            Get
                Return Me.DueDateField
            End Get
            Set
                ' DueDate and ExpectedDate raise separate events; setting both in one step
                ' notifies bindings twice, once per property, in the order the setters are called.
                If (Me.DueDateField.Equals(value) <> true) Then
                    Me.DueDateField = value
                    Me.RaisePropertyChanged("DueDate")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=16)>  _
        Public Property ExpectedDate() As Nullable(Of Date)
            Get
                Return Me.ExpectedDateField
            End Get
            Set
                If (Me.ExpectedDateField.Equals(value) <> true) Then
                    Me.ExpectedDateField = value
                    Me.RaisePropertyChanged("ExpectedDate")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=17)>  _
        Public Property ClassListID() As String
            Get
                Return Me.ClassListIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ClassListIDField, value) <> true) Then
                    Me.ClassListIDField = value
                    Me.RaisePropertyChanged("ClassListID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=18)>  _
        Public Property ClassFullName() As String
            Get
                Return Me.ClassFullNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ClassFullNameField, value) <> true) Then
                    Me.ClassFullNameField = value
                    Me.RaisePropertyChanged("ClassFullName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=19)>  _
        Public Property FOB() As String
            Get
                Return Me.FOBField
            End Get
            Set
                If (Object.ReferenceEquals(Me.FOBField, value) <> true) Then
                    Me.FOBField = value
                    Me.RaisePropertyChanged("FOB")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=20)>  _
        Public Property ShipDate() As Nullable(Of Date)
            Get
                Return Me.ShipDateField
            End Get
            Set
                If (Me.ShipDateField.Equals(value) <> true) Then
                    Me.ShipDateField = value
                    Me.RaisePropertyChanged("ShipDate")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=21)>  _
        Public Property ShipMethodRefListID() As String
            Get
                Return Me.ShipMethodRefListIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ShipMethodRefListIDField, value) <> true) Then
                    Me.ShipMethodRefListIDField = value
                    Me.RaisePropertyChanged("ShipMethodRefListID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=22)>  _
        Public Property ShipMethodRefFullName() As String
            Get
                Return Me.ShipMethodRefFullNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ShipMethodRefFullNameField, value) <> true) Then
                    Me.ShipMethodRefFullNameField = value
                    Me.RaisePropertyChanged("ShipMethodRefFullName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=23)>  _
        Public Property VendorAddr1() As String
            Get
                Return Me.VendorAddr1Field
            End Get
            Set
                ' Replacing all ten vendor address members fires up to ten separate
                ' PropertyChanged events, one for each setter whose reference actually changed.
                If (Object.ReferenceEquals(Me.VendorAddr1Field, value) <> true) Then
                    Me.VendorAddr1Field = value
                    Me.RaisePropertyChanged("VendorAddr1")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=24)>  _
        Public Property VendorAddr2() As String
            Get
                Return Me.VendorAddr2Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.VendorAddr2Field, value) <> true) Then
                    Me.VendorAddr2Field = value
                    Me.RaisePropertyChanged("VendorAddr2")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=25)>  _
        Public Property VendorAddr3() As String
            Get
                Return Me.VendorAddr3Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.VendorAddr3Field, value) <> true) Then
                    Me.VendorAddr3Field = value
                    Me.RaisePropertyChanged("VendorAddr3")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=26)>  _
        Public Property VendorAddr4() As String
            Get
                Return Me.VendorAddr4Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.VendorAddr4Field, value) <> true) Then
                    Me.VendorAddr4Field = value
                    Me.RaisePropertyChanged("VendorAddr4")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=27)>  _
        Public Property VendorAddr5() As String
            Get
                Return Me.VendorAddr5Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.VendorAddr5Field, value) <> true) Then
                    Me.VendorAddr5Field = value
                    Me.RaisePropertyChanged("VendorAddr5")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=28)>  _
        Public Property VendorCity() As String
            Get
                Return Me.VendorCityField
            End Get
            Set
                If (Object.ReferenceEquals(Me.VendorCityField, value) <> true) Then
                    Me.VendorCityField = value
                    Me.RaisePropertyChanged("VendorCity")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=29)>  _
        Public Property VendorState() As String
            Get
                Return Me.VendorStateField
            End Get
            Set
                If (Object.ReferenceEquals(Me.VendorStateField, value) <> true) Then
                    Me.VendorStateField = value
                    Me.RaisePropertyChanged("VendorState")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=30)>  _
        Public Property VendorPostalCode() As String
            Get
                Return Me.VendorPostalCodeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.VendorPostalCodeField, value) <> true) Then
                    Me.VendorPostalCodeField = value
                    Me.RaisePropertyChanged("VendorPostalCode")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=31)>  _
        Public Property VendorCountry() As String
            Get
                Return Me.VendorCountryField
            End Get
            Set
                If (Object.ReferenceEquals(Me.VendorCountryField, value) <> true) Then
                    Me.VendorCountryField = value
                    Me.RaisePropertyChanged("VendorCountry")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=32)>  _
        Public Property VendorNote() As String
            Get
                Return Me.VendorNoteField
            End Get
            Set
                If (Object.ReferenceEquals(Me.VendorNoteField, value) <> true) Then
                    Me.VendorNoteField = value
                    Me.RaisePropertyChanged("VendorNote")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=33)>  _
        Public Property ShipToAddr1() As String
            Get
                Return Me.ShipToAddr1Field
            End Get
            Set
                ' Copying the vendor address into the ship-to block hands over the same string
                ' instances, so one event fires per ship-to member whose reference changed, and a
                ' second identical copy raises nothing.
                If (Object.ReferenceEquals(Me.ShipToAddr1Field, value) <> true) Then
                    Me.ShipToAddr1Field = value
                    Me.RaisePropertyChanged("ShipToAddr1")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=34)>  _
        Public Property ShipToAddr2() As String
            Get
                Return Me.ShipToAddr2Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.ShipToAddr2Field, value) <> true) Then
                    Me.ShipToAddr2Field = value
                    Me.RaisePropertyChanged("ShipToAddr2")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=35)>  _
        Public Property ShipToAddr3() As String
            Get
                Return Me.ShipToAddr3Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.ShipToAddr3Field, value) <> true) Then
                    Me.ShipToAddr3Field = value
                    Me.RaisePropertyChanged("ShipToAddr3")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=36)>  _
        Public Property ShipToAddr4() As String
            Get
                Return Me.ShipToAddr4Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.ShipToAddr4Field, value) <> true) Then
                    Me.ShipToAddr4Field = value
                    Me.RaisePropertyChanged("ShipToAddr4")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=37)>  _
        Public Property ShipToAddr5() As String
            Get
                Return Me.ShipToAddr5Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.ShipToAddr5Field, value) <> true) Then
                    Me.ShipToAddr5Field = value
                    Me.RaisePropertyChanged("ShipToAddr5")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=38)>  _
        Public Property ShipToCity() As String
            Get
                Return Me.ShipToCityField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ShipToCityField, value) <> true) Then
                    Me.ShipToCityField = value
                    Me.RaisePropertyChanged("ShipToCity")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=39)>  _
        Public Property ShipToState() As String
            Get
                Return Me.ShipToStateField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ShipToStateField, value) <> true) Then
                    Me.ShipToStateField = value
                    Me.RaisePropertyChanged("ShipToState")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=40)>  _
        Public Property ShipToPostalCode() As String
            Get
                Return Me.ShipToPostalCodeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ShipToPostalCodeField, value) <> true) Then
                    Me.ShipToPostalCodeField = value
                    Me.RaisePropertyChanged("ShipToPostalCode")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=41)>  _
        Public Property ShipToCountry() As String
            Get
                Return Me.ShipToCountryField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ShipToCountryField, value) <> true) Then
                    Me.ShipToCountryField = value
                    Me.RaisePropertyChanged("ShipToCountry")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=42)>  _
        Public Property ShipToNote() As String
            Get
                Return Me.ShipToNoteField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ShipToNoteField, value) <> true) Then
                    Me.ShipToNoteField = value
                    Me.RaisePropertyChanged("ShipToNote")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=43)>  _
        Public Property TotalAmount() As Nullable(Of Decimal)
            Get
                Return Me.TotalAmountField
            End Get
            Set
                ' Decimal equality is numeric and ignores scale. Setting 12.50 while 12.5 is
                ' stored counts as equal, so the field keeps 12.5 and no event is raised. Any code
                ' that relies on the stored scale for display sees the older form.
                If (Me.TotalAmountField.Equals(value) <> true) Then
                    ' Example: with the field at Nothing, assigning 0 makes Equals return False
                    ' because only one side has a value, so 0 is stored and the event fires;
                    ' assigning 0 again then compares equal and raises nothing.
                    Me.TotalAmountField = value
                    Me.RaisePropertyChanged("TotalAmount")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=44)>  _
        Public Property SalesTaxCodeListID() As String
            Get
                Return Me.SalesTaxCodeListIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SalesTaxCodeListIDField, value) <> true) Then
                    Me.SalesTaxCodeListIDField = value
                    Me.RaisePropertyChanged("SalesTaxCodeListID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=45)>  _
        Public Property SalesTaxCodeName() As String
            Get
                Return Me.SalesTaxCodeNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SalesTaxCodeNameField, value) <> true) Then
                    Me.SalesTaxCodeNameField = value
                    Me.RaisePropertyChanged("SalesTaxCodeName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=46)>  _
        Public Property IsManuallyClosed() As Nullable(Of Boolean)
            Get
                Return Me.IsManuallyClosedField
            End Get
            Set
                ' Changing from Nothing to False counts as a change and raises the event.
                ' Assigning False again when False is stored does not.
                If (Me.IsManuallyClosedField.Equals(value) <> true) Then
                    Me.IsManuallyClosedField = value
                    Me.RaisePropertyChanged("IsManuallyClosed")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=47)>  _
        Public Property IsFullyReceived() As Nullable(Of Boolean)
            Get
                Return Me.IsFullyReceivedField
            End Get
            Set
                ' Example: moving from True to Nothing counts as a change, so the field is cleared
                ' and the event fires even though no new flag value was given.
                If (Me.IsFullyReceivedField.Equals(value) <> true) Then
                    Me.IsFullyReceivedField = value
                    Me.RaisePropertyChanged("IsFullyReceived")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=48)>  _
        Public Property VendorMessage() As String
            Get
                Return Me.VendorMessageField
            End Get
            Set
                ' Like the other free-text setters, an assignment of different text always
                ' replaces the field and raises the event, since two distinct texts can never
                ' share one instance.
                If (Object.ReferenceEquals(Me.VendorMessageField, value) <> true) Then
                    Me.VendorMessageField = value
                    Me.RaisePropertyChanged("VendorMessage")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=49)>  _
        Public Property Memo() As String
            Get
                Return Me.MemoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MemoField, value) <> true) Then
                    Me.MemoField = value
                    Me.RaisePropertyChanged("Memo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=50)>  _
        Public Property Other() As String
            Get
                Return Me.OtherField
            End Get
            Set
                If (Object.ReferenceEquals(Me.OtherField, value) <> true) Then
                    Me.OtherField = value
                    Me.RaisePropertyChanged("Other")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Status carries the highest Order. A member added after it needs a higher Order value so
        ''' that the existing sequence stays unchanged.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=51)>  _
        Public Property Status() As String
            Get
                Return Me.StatusField
            End Get
            Set
                ' Status follows the same reference check and store-then-notify order as the other
                ' string setters, so handlers reading Status inside the event see the new text.
                If (Object.ReferenceEquals(Me.StatusField, value) <> true) Then
                    Me.StatusField = value
                    Me.RaisePropertyChanged("Status")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Listeners such as Windows Forms bindings subscribe here. Each setter raises this only
        ''' when its comparison finds a change.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' The name passed must match the property name exactly, since bound controls look the
        ''' property up by that string. A misspelt name leaves the bound control showing the old
        ''' value. Handlers run synchronously on the thread that called the setter.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' When no handler is attached, RaiseEvent does nothing. This is the case on a freshly
            ' deserialized instance whose setters run before any binding exists.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace
