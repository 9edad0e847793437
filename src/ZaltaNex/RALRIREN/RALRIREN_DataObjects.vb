' Defines the data contracts for sales-order header changes, header custom-field changes, and line
' changes that carry custom fields. DataContractSerializer exchanges these shapes under fixed
' contract names and namespaces. Each class keeps its values in private backing fields behind
' properties. Each setter compares the incoming value with the stored one, assigns it only when it
' differs, and then raises PropertyChanged with the property's name. Each class also holds an
' ExtensionDataObject, so XML elements the contract does not recognize are kept when reading and
' written back out on the next write. No property depends on another, and the only ordering a
' caller needs is to subscribe to PropertyChanged before making the changes it wants to observe.
Namespace ZaltaNex.RALRIREN

    ''' <summary>
    ''' The class is marked both Serializable and DataContract. DataContractSerializer follows the
    ''' DataContract rules, so only properties marked DataMember travel on that path. Serializable
    ''' governs formatter-style serialization, which copies the private fields instead. KnownType
    ''' registers SalesOrderTableChangesFromSP, so the serializer can write or read that type where
    ''' this class is the declared type. DebuggerStepThrough makes the debugger step over these
    ''' accessors instead of stopping inside them.
    ''' </summary>
    <System.Serializable(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),
     System.Runtime.Serialization.DataContractAttribute(Name:="SalesOrderHeaderChangesFromSP", Namespace:="http://schemas.datacontract.org/2004/07/RALRIREN.LinqModel"),
     System.Runtime.Serialization.KnownType(GetType(SalesOrderTableChangesFromSP))>
    Public Class SalesOrderHeaderChangesFromSP
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' NonSerialized excludes this field from field-based formatter serialization, so after
        ''' such a copy it is Nothing. Only the DataContractSerializer path carries unknown elements
        ''' through the object and back out.
        ''' </summary>
        <System.NonSerialized()>
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject

        ''' <summary>
        ''' OptionalField lets formatter-based deserialization succeed when an older stream lacks
        ''' this field, leaving its default of 0 or Nothing. DataContractSerializer ignores the
        ''' attribute and decides what to read from the DataMember marks on the properties.
        ''' </summary>
        <System.Runtime.Serialization.OptionalField()>
        Private SOHFSP_IDField As Integer

        <System.Runtime.Serialization.OptionalField()>
        Private ChangeTypeField As String

        <System.Runtime.Serialization.OptionalField()>
        Private SoftwarePartnerIDField As Integer

        <System.Runtime.Serialization.OptionalField()>
        Private CompanyIDField As Integer

        <System.Runtime.Serialization.OptionalField()>
        Private CustomerListIDField As String

        <System.Runtime.Serialization.OptionalField()>
        Private TxnIDField As String

        ''' <summary>
        ''' Date? uses Nothing for a missing date. Because DataMember keeps its default
        ''' EmitDefaultValue of True, a Nothing value is still written, as a nil element, rather
        ''' than left out.
        ''' </summary>
        <System.Runtime.Serialization.OptionalField()>
        Private TxnDateField As Date?

        <System.Runtime.Serialization.OptionalField()>
        Private RefNumberField As String

        <System.Runtime.Serialization.OptionalField()>
        Private PONumberField As String

        <System.Runtime.Serialization.OptionalField()>
        Private TermsRefListIDField As String

        <System.Runtime.Serialization.OptionalField()>
        Private DueDateField As Date?

        <System.Runtime.Serialization.OptionalField()>
        Private SalesRepRefListIDField As String

        <System.Runtime.Serialization.OptionalField()>
        Private FOBField As String

        <System.Runtime.Serialization.OptionalField()>
        Private ShipDateField As Date?

        <System.Runtime.Serialization.OptionalField()>
        Private ShipMethodRefListIDField As String

        <System.Runtime.Serialization.OptionalField()>
        Private BillToAddr1Field As String

        <System.Runtime.Serialization.OptionalField()>
        Private BillToAddr2Field As String

        <System.Runtime.Serialization.OptionalField()>
        Private BillToAddr3Field As String

        <System.Runtime.Serialization.OptionalField()>
        Private BillToAddr4Field As String

        <System.Runtime.Serialization.OptionalField()>
        Private BillToAddr5Field As String

        <System.Runtime.Serialization.OptionalField()>
        Private BillToCityField As String

        <System.Runtime.Serialization.OptionalField()>
        Private BillToStateField As String

        <System.Runtime.Serialization.OptionalField()>
        Private BillToPostalCodeField As String

        <System.Runtime.Serialization.OptionalField()>
        Private BillToCountryField As String

        <System.Runtime.Serialization.OptionalField()>
        Private BillToNoteField As String

        <System.Runtime.Serialization.OptionalField()>
        Private ShipToAddr1Field As String

        <System.Runtime.Serialization.OptionalField()>
        Private ShipToAddr2Field As String

        <System.Runtime.Serialization.OptionalField()>
        Private ShipToAddr3Field As String

        <System.Runtime.Serialization.OptionalField()>
        Private ShipToAddr4Field As String

        <System.Runtime.Serialization.OptionalField()>
        Private ShipToAddr5Field As String

        <System.Runtime.Serialization.OptionalField()>
        Private ShipToCityField As String

        <System.Runtime.Serialization.OptionalField()>
        Private ShipToStateField As String

        <System.Runtime.Serialization.OptionalField()>
        Private ShipToPostalCodeField As String

        <System.Runtime.Serialization.OptionalField()>
        Private ShipToCountryField As String

        <System.Runtime.Serialization.OptionalField()>
        Private ShipToNoteField As String

        ''' <summary>
        ''' The three amount members are independent Decimal? values, and no setter checks them
        ''' against each other. For example, SubTotal 100 and SalesTaxTotal 8 are stored as given
        ''' alongside any TotalAmount, including Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalField()>
        Private SubTotalField As Decimal?

        <System.Runtime.Serialization.OptionalField()>
        Private SalesTaxTotalField As Decimal?

        <System.Runtime.Serialization.OptionalField()>
        Private TotalAmountField As Decimal?

        <System.Runtime.Serialization.OptionalField()>
        Private IsManuallyClosedField As Boolean?

        <System.Runtime.Serialization.OptionalField()>
        Private IsFullyInvoicedField As Boolean?

        <System.Runtime.Serialization.OptionalField()>
        Private MemoField As String

        <System.Runtime.Serialization.OptionalField()>
        Private OtherField As String

        <System.Runtime.Serialization.OptionalField()>
        Private StatusField As String

        <System.Runtime.Serialization.OptionalField()>
        Private StatusFromQBField As String

        <System.Runtime.Serialization.OptionalField()>
        Private MessageFromQBField As String

        <System.Runtime.Serialization.OptionalField()>
        Private SyncIDField As Long?

        <System.Runtime.Serialization.OptionalField()>
        Private DTSent2RALRIRENFromSPField As Date?

        <System.Runtime.Serialization.OptionalField()>
        Private CreatedInCISMDTField As Date?

        <System.Runtime.Serialization.OptionalField()>
        Private ModifiedInCISMDTField As Date?

        ''' <summary>
        ''' Browsable(False) hides this property from property grids and designers. On read, the
        ''' serializer puts every element it cannot match to a DataMember here, and on write it
        ''' emits them again. Setting this property to Nothing discards them. Unlike the other
        ''' setters, this one raises no change event.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(False)>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set(ByVal value As System.Runtime.Serialization.ExtensionDataObject)
                Me.extensionDataField = value
            End Set
        End Property

        ''' <summary>
        ''' A DataMember with no Order is written before every member that has one, so SOHFSP_ID is
        ''' always the first element, followed by Orders 1 through 48 in ascending order. IsRequired
        ''' keeps its default of False, so a missing element leaves this Integer at 0.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>
        Public Property SOHFSP_ID As Integer
            Get
                Return Me.SOHFSP_IDField
            End Get
            Set(value As Integer)
                ' Integer Equals compares values, so setting the same number again, for example 5
                ' over 5, neither assigns nor raises PropertyChanged.
                If (Me.SOHFSP_IDField.Equals(value) <> True) Then
                    Me.SOHFSP_IDField = value
                    Me.RaisePropertyChanged("SOHFSP_ID")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=1)>
        Public Property ChangeType As String
            Get
                Return Me.ChangeTypeField
            End Get
            Set(value As String)
                ' ReferenceEquals compares string instances, not their text. If the field holds an
                ' "A" built at run time, assigning a separately built "A" passes this test,
                ' reassigns the field and raises ChangeType although the text is the same.
                ' Assigning Nothing over Nothing raises nothing. The same rule holds for every
                ' String property in this file.
                If (Object.ReferenceEquals(Me.ChangeTypeField, value) <> True) Then
                    Me.ChangeTypeField = value
                    Me.RaisePropertyChanged("ChangeType")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>
        Public Property SoftwarePartnerID As Integer
            Get
                Return Me.SoftwarePartnerIDField
            End Get
            Set(value As Integer)
                ' As with SOHFSP_ID, a missing element leaves SoftwarePartnerID at 0, which a
                ' reader cannot tell apart from an explicit 0.
                If (Me.SoftwarePartnerIDField.Equals(value) <> True) Then
                    Me.SoftwarePartnerIDField = value
                    Me.RaisePropertyChanged("SoftwarePartnerID")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>
        Public Property CompanyID As Integer
            Get
                Return Me.CompanyIDField
            End Get
            Set(value As Integer)
                If (Me.CompanyIDField.Equals(value) <> True) Then
                    Me.CompanyIDField = value
                    Me.RaisePropertyChanged("CompanyID")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>
        Public Property CustomerListID As String
            Get
                Return Me.CustomerListIDField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.CustomerListIDField, value) <> True) Then
                    Me.CustomerListIDField = value
                    Me.RaisePropertyChanged("CustomerListID")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>
        Public Property TxnID As String
            Get
                Return Me.TxnIDField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.TxnIDField, value) <> True) Then
                    Me.TxnIDField = value
                    Me.RaisePropertyChanged("TxnID")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>
        Public Property TxnDate As Date?
            Get
                Return Me.TxnDateField
            End Get
            Set(value As Date?)
                ' Nullable Equals treats Nothing and Nothing as equal, so clearing an already
                ' empty date raises nothing, while Nothing versus any date raises. DateTime
                ' equality compares ticks only. Assigning the same instant with a different Kind
                ' therefore counts as unchanged, and the field keeps the old Kind.
                If (Me.TxnDateField.Equals(value) <> True) Then
                    Me.TxnDateField = value
                    Me.RaisePropertyChanged("TxnDate")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=7)>
        Public Property RefNumber As String
            Get
                Return Me.RefNumberField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.RefNumberField, value) <> True) Then
                    Me.RefNumberField = value
                    Me.RaisePropertyChanged("RefNumber")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)>
        Public Property PONumber As String
            Get
                Return Me.PONumberField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.PONumberField, value) <> True) Then
                    Me.PONumberField = value
                    Me.RaisePropertyChanged("PONumber")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=9)>
        Public Property TermsRefListID As String
            Get
                Return Me.TermsRefListIDField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.TermsRefListIDField, value) <> True) Then
                    Me.TermsRefListIDField = value
                    Me.RaisePropertyChanged("TermsRefListID")
                End If
            End Set
        End Property

        ''' <summary>
        ''' DueDate is stored independently of TxnDate, so a due date earlier than the transaction
        ''' date is accepted without complaint.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=10)>
        Public Property DueDate As Date?
            Get
                Return Me.DueDateField
            End Get
            Set(value As Date?)
                If (Me.DueDateField.Equals(value) <> True) Then
                    Me.DueDateField = value
                    Me.RaisePropertyChanged("DueDate")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=11)>
        Public Property SalesRepRefListID As String
            Get
                Return Me.SalesRepRefListIDField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.SalesRepRefListIDField, value) <> True) Then
                    Me.SalesRepRefListIDField = value
                    Me.RaisePropertyChanged("SalesRepRefListID")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=12)>
        Public Property FOB As String
            Get
                Return Me.FOBField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.FOBField, value) <> True) Then
                    Me.FOBField = value
                    Me.RaisePropertyChanged("FOB")
                End If
            End Set
        End Property

        ''' <summary>
        ''' ShipDate follows the same Nothing-versus-value rule as TxnDate, and no ordering against
        ''' the other dates is checked.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=13)>
        Public Property ShipDate As Date?
            Get
                Return Me.ShipDateField
            End Get
            Set(value As Date?)
                If (Me.ShipDateField.Equals(value) <> True) Then
                    Me.ShipDateField = value
                    Me.RaisePropertyChanged("ShipDate")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=14)>
        Public Property ShipMethodRefListID As String
            Get
                Return Me.ShipMethodRefListIDField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.ShipMethodRefListIDField, value) <> True) Then
                    Me.ShipMethodRefListIDField = value
                    Me.RaisePropertyChanged("ShipMethodRefListID")
                End If
            End Set
        End Property

        ''' <summary>
        ''' The bill-to members take Orders 15 to 24 and the ship-to members mirror them at 25 to
        ''' 34, which fixes the element sequence on the wire. DataContractSerializer reads elements
        ''' in contract order, so renumbering any Order changes the sequence a peer must send. An
        ''' element arriving out of place is kept in ExtensionData instead of setting its property.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=15)>
        Public Property BillToAddr1 As String
            Get
                Return Me.BillToAddr1Field
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.BillToAddr1Field, value) <> True) Then
                    Me.BillToAddr1Field = value
                    Me.RaisePropertyChanged("BillToAddr1")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=16)>
        Public Property BillToAddr2 As String
            Get
                Return Me.BillToAddr2Field
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.BillToAddr2Field, value) <> True) Then
                    Me.BillToAddr2Field = value
                    Me.RaisePropertyChanged("BillToAddr2")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=17)>
        Public Property BillToAddr3 As String
            Get
                Return Me.BillToAddr3Field
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.BillToAddr3Field, value) <> True) Then
                    Me.BillToAddr3Field = value
                    Me.RaisePropertyChanged("BillToAddr3")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=18)>
        Public Property BillToAddr4 As String
            Get
                Return Me.BillToAddr4Field
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.BillToAddr4Field, value) <> True) Then
                    Me.BillToAddr4Field = value
                    Me.RaisePropertyChanged("BillToAddr4")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=19)>
        Public Property BillToAddr5 As String
            Get
                Return Me.BillToAddr5Field
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.BillToAddr5Field, value) <> True) Then
                    Me.BillToAddr5Field = value
                    Me.RaisePropertyChanged("BillToAddr5")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=20)>
        Public Property BillToCity As String
            Get
                Return Me.BillToCityField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.BillToCityField, value) <> True) Then
                    Me.BillToCityField = value
                    Me.RaisePropertyChanged("BillToCity")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=21)>
        Public Property BillToState As String
            Get
                Return Me.BillToStateField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.BillToStateField, value) <> True) Then
                    Me.BillToStateField = value
                    Me.RaisePropertyChanged("BillToState")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=22)>
        Public Property BillToPostalCode As String
            Get
                Return Me.BillToPostalCodeField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.BillToPostalCodeField, value) <> True) Then
                    Me.BillToPostalCodeField = value
                    Me.RaisePropertyChanged("BillToPostalCode")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=23)>
        Public Property BillToCountry As String
            Get
                Return Me.BillToCountryField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.BillToCountryField, value) <> True) Then
                    Me.BillToCountryField = value
                    Me.RaisePropertyChanged("BillToCountry")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=24)>
        Public Property BillToNote As String
            Get
                Return Me.BillToNoteField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.BillToNoteField, value) <> True) Then
                    Me.BillToNoteField = value
                    Me.RaisePropertyChanged("BillToNote")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Ship-to values are kept separately from bill-to values, and nothing copies one block
        ''' into the other when a field is empty.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=25)>
        Public Property ShipToAddr1 As String
            Get
                Return Me.ShipToAddr1Field
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.ShipToAddr1Field, value) <> True) Then
                    Me.ShipToAddr1Field = value
                    Me.RaisePropertyChanged("ShipToAddr1")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=26)>
        Public Property ShipToAddr2 As String
            Get
                Return Me.ShipToAddr2Field
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.ShipToAddr2Field, value) <> True) Then
                    Me.ShipToAddr2Field = value
                    Me.RaisePropertyChanged("ShipToAddr2")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=27)>
        Public Property ShipToAddr3 As String
            Get
                Return Me.ShipToAddr3Field
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.ShipToAddr3Field, value) <> True) Then
                    Me.ShipToAddr3Field = value
                    Me.RaisePropertyChanged("ShipToAddr3")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=28)>
        Public Property ShipToAddr4 As String
            Get
                Return Me.ShipToAddr4Field
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.ShipToAddr4Field, value) <> True) Then
                    Me.ShipToAddr4Field = value
                    Me.RaisePropertyChanged("ShipToAddr4")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=29)>
        Public Property ShipToAddr5 As String
            Get
                Return Me.ShipToAddr5Field
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.ShipToAddr5Field, value) <> True) Then
                    Me.ShipToAddr5Field = value
                    Me.RaisePropertyChanged("ShipToAddr5")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=30)>
        Public Property ShipToCity As String
            Get
                Return Me.ShipToCityField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.ShipToCityField, value) <> True) Then
                    Me.ShipToCityField = value
                    Me.RaisePropertyChanged("ShipToCity")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=31)>
        Public Property ShipToState As String
            Get
                Return Me.ShipToStateField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.ShipToStateField, value) <> True) Then
                    Me.ShipToStateField = value
                    Me.RaisePropertyChanged("ShipToState")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=32)>
        Public Property ShipToPostalCode As String
            Get
                Return Me.ShipToPostalCodeField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.ShipToPostalCodeField, value) <> True) Then
                    Me.ShipToPostalCodeField = value
                    Me.RaisePropertyChanged("ShipToPostalCode")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=33)>
        Public Property ShipToCountry As String
            Get
                Return Me.ShipToCountryField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.ShipToCountryField, value) <> True) Then
                    Me.ShipToCountryField = value
                    Me.RaisePropertyChanged("ShipToCountry")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=34)>
        Public Property ShipToNote As String
            Get
                Return Me.ShipToNoteField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.ShipToNoteField, value) <> True) Then
                    Me.ShipToNoteField = value
                    Me.RaisePropertyChanged("ShipToNote")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=35)>
        Public Property SubTotal As Decimal?
            Get
                Return Me.SubTotalField
            End Get
            Set(value As Decimal?)
                ' Decimal Equals compares numeric value, not scale. Assigning 1.00 over a stored
                ' 1.0 raises nothing and keeps 1.0, so the scale that is later serialized is the
                ' earlier one.
                If (Me.SubTotalField.Equals(value) <> True) Then
                    Me.SubTotalField = value
                    Me.RaisePropertyChanged("SubTotal")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=36)>
        Public Property SalesTaxTotal As Decimal?
            Get
                Return Me.SalesTaxTotalField
            End Get
            Set(value As Decimal?)
                If (Me.SalesTaxTotalField.Equals(value) <> True) Then
                    Me.SalesTaxTotalField = value
                    Me.RaisePropertyChanged("SalesTaxTotal")
                End If
            End Set
        End Property

        ''' <summary>
        ''' TotalAmount follows the same numeric-equality rule, and a stored value of 0 is distinct
        ''' from Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=37)>
        Public Property TotalAmount As Decimal?
            Get
                Return Me.TotalAmountField
            End Get
            Set(value As Decimal?)
                If (Me.TotalAmountField.Equals(value) <> True) Then
                    Me.TotalAmountField = value
                    Me.RaisePropertyChanged("TotalAmount")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=38)>
        Public Property IsManuallyClosed As Boolean?
            Get
                Return Me.IsManuallyClosedField
            End Get
            Set(value As Boolean?)
                ' Boolean? has three states: Nothing, True and False. Moving from False to Nothing
                ' raises IsManuallyClosed, because Nothing does not equal False. Callers reading
                ' the value must handle Nothing as well as both booleans.
                If (Me.IsManuallyClosedField.Equals(value) <> True) Then
                    Me.IsManuallyClosedField = value
                    Me.RaisePropertyChanged("IsManuallyClosed")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=39)>
        Public Property IsFullyInvoiced As Boolean?
            Get
                Return Me.IsFullyInvoicedField
            End Get
            Set(value As Boolean?)
                If (Me.IsFullyInvoicedField.Equals(value) <> True) Then
                    Me.IsFullyInvoicedField = value
                    Me.RaisePropertyChanged("IsFullyInvoiced")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Memo and Other are free-text strings with no length or content check here, so an empty
        ''' string and Nothing are stored as given and serialized differently.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=40)>
        Public Property Memo As String
            Get
                Return Me.MemoField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.MemoField, value) <> True) Then
                    Me.MemoField = value
                    Me.RaisePropertyChanged("Memo")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=41)>
        Public Property Other As String
            Get
                Return Me.OtherField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.OtherField, value) <> True) Then
                    Me.OtherField = value
                    Me.RaisePropertyChanged("Other")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Status and StatusFromQB are separate members with independent setters. Assigning one
        ''' never updates the other, so any agreement between them is up to the caller.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=42)>
        Public Property Status As String
            Get
                Return Me.StatusField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.StatusField, value) <> True) Then
                    Me.StatusField = value
                    Me.RaisePropertyChanged("Status")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=43)>
        Public Property StatusFromQB As String
            Get
                Return Me.StatusFromQBField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.StatusFromQBField, value) <> True) Then
                    Me.StatusFromQBField = value
                    Me.RaisePropertyChanged("StatusFromQB")
                End If
            End Set
        End Property

        ''' <summary>
        ''' MessageFromQB is kept as given. A Nothing value is written as a nil element rather than
        ''' omitted.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=44)>
        Public Property MessageFromQB As String
            Get
                Return Me.MessageFromQBField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.MessageFromQBField, value) <> True) Then
                    Me.MessageFromQBField = value
                    Me.RaisePropertyChanged("MessageFromQB")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=45)>
        Public Property SyncID As Long?
            Get
                Return Me.SyncIDField
            End Get
            Set(value As Long?)
                ' Long? Equals separates 0 from Nothing, so changing SyncID from 0 to Nothing
                ' raises PropertyChanged, while assigning 0 over 0 does not.
                If (Me.SyncIDField.Equals(value) <> True) Then
                    Me.SyncIDField = value
                    Me.RaisePropertyChanged("SyncID")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=46)>
        Public Property DTSent2RALRIRENFromSP As Date?
            Get
                Return Me.DTSent2RALRIRENFromSPField
            End Get
            Set(value As Date?)
                ' The three trailing dates, Orders 46 to 48, are set only by callers or by
                ' deserialization. None of them is filled in automatically when other properties
                ' change.
                If (Me.DTSent2RALRIRENFromSPField.Equals(value) <> True) Then
                    Me.DTSent2RALRIRENFromSPField = value
                    Me.RaisePropertyChanged("DTSent2RALRIRENFromSP")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=47)>
        Public Property CreatedInCISMDT As Date?
            Get
                Return Me.CreatedInCISMDTField
            End Get
            Set(value As Date?)
                If (Me.CreatedInCISMDTField.Equals(value) <> True) Then
                    Me.CreatedInCISMDTField = value
                    Me.RaisePropertyChanged("CreatedInCISMDT")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=48)>
        Public Property ModifiedInCISMDT As Date?
            Get
                Return Me.ModifiedInCISMDTField
            End Get
            Set(value As Date?)
                If (Me.ModifiedInCISMDTField.Equals(value) <> True) Then
                    Me.ModifiedInCISMDTField = value
                    Me.RaisePropertyChanged("ModifiedInCISMDT")
                End If
            End Set
        End Property

        ''' <summary>
        ''' With no subscribers, the event's backing delegate is Nothing and RaiseEvent does
        ''' nothing. Otherwise, handlers run synchronously on the thread that called the setter,
        ''' before the setter returns.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Every setter passes its property name as a string literal, and that string must match
        ''' the property name exactly for bindings to refresh. If a property is renamed without
        ''' updating its literal, its notifications silently stop matching. Protected access lets
        ''' derived classes raise the event for their own members.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' A new PropertyChangedEventArgs is created on each call, with Me as the sender. It is
            ' raised after the field has been assigned, so handlers that read the property see the
            ' new value.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' Each instance of this class holds one name and value pair with its status. It shares the
    ''' header's contract namespace but registers no known types.
    ''' </summary>
    <System.Serializable(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),
     System.Runtime.Serialization.DataContractAttribute(Name:="SalesOrderHeaderCustomFieldChangesFromSP", Namespace:="http://schemas.datacontract.org/2004/07/RALRIREN.LinqModel")>
    Public Class SalesOrderHeaderCustomFieldChangesFromSP
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' As in the header class, formatter copies skip this field, and only the
        ''' DataContractSerializer path preserves unknown elements.
        ''' </summary>
        <System.NonSerialized()>
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject

        <System.Runtime.Serialization.OptionalField()>
        Private SOHCFFSP_IDField As Integer

        <System.Runtime.Serialization.OptionalField()>
        Private SOHFSP_IDField As Integer

        <System.Runtime.Serialization.OptionalField()>
        Private DataExtNameField As String

        <System.Runtime.Serialization.OptionalField()>
        Private DataExtValueField As String

        <System.Runtime.Serialization.OptionalField()>
        Private StatusFromQBField As String

        <Global.System.ComponentModel.BrowsableAttribute(False)>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set(ByVal value As System.Runtime.Serialization.ExtensionDataObject)
                Me.extensionDataField = value
            End Set
        End Property

        ''' <summary>
        ''' SOHCFFSP_ID and SOHFSP_ID both lack an Order, so the serializer writes them first,
        ''' sorted by name: SOHCFFSP_ID, then SOHFSP_ID. DataExtName, DataExtValue and StatusFromQB
        ''' follow at Orders 2, 3 and 4. No member uses Order 1, but only the relative order
        ''' matters, so the gap changes nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>
        Public Property SOHCFFSP_ID As Integer
            Get
                Return Me.SOHCFFSP_IDField
            End Get
            Set(ByVal value As Integer)
                If (Me.SOHCFFSP_IDField.Equals(value) <> True) Then
                    Me.SOHCFFSP_IDField = value
                    Me.RaisePropertyChanged("SOHCFFSP_ID")
                End If
            End Set
        End Property

        ''' <summary>
        ''' This member has the same name and type as the header's SOHFSP_ID, but nothing here
        ''' checks it against any header instance. A missing element leaves it at 0.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>
        Public Property SOHFSP_ID As Integer
            Get
                Return Me.SOHFSP_IDField
            End Get
            Set(ByVal value As Integer)
                If (Me.SOHFSP_IDField.Equals(value) <> True) Then
                    Me.SOHFSP_IDField = value
                    Me.RaisePropertyChanged("SOHFSP_ID")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>
        Public Property DataExtName As String
            Get
                Return Me.DataExtNameField
            End Get
            Set(ByVal value As String)
                ' The same reference test as in the header class applies. No rule ties DataExtName
                ' to DataExtValue, so a name with a Nothing value, or the reverse, is stored as
                ' given.
                If (Object.ReferenceEquals(Me.DataExtNameField, value) <> True) Then
                    Me.DataExtNameField = value
                    Me.RaisePropertyChanged("DataExtName")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>
        Public Property DataExtValue As String
            Get
                Return Me.DataExtValueField
            End Get
            Set(ByVal value As String)
                If (Object.ReferenceEquals(Me.DataExtValueField, value) <> True) Then
                    Me.DataExtValueField = value
                    Me.RaisePropertyChanged("DataExtValue")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>
        Public Property StatusFromQB As String
            Get
                Return Me.StatusFromQBField
            End Get
            Set(ByVal value As String)
                ' This StatusFromQB is independent of the header's member of the same name, and
                ' setting one has no effect on the other.
                If (Object.ReferenceEquals(Me.StatusFromQBField, value) <> True) Then
                    Me.StatusFromQBField = value
                    Me.RaisePropertyChanged("StatusFromQB")
                End If
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' This class has its own copy of the event helper. Setters here raise only on this
        ''' instance's PropertyChanged, never on a header's.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class


    ''' <summary>
    ''' A line change that adds its custom fields to the members of SalesOrderLineChangesFromSP. The
    ''' DataContractSerializer writes base-class members before this class's own member. Its
    ''' contract namespace ends in RALRIREN, not RALRIREN.LinqModel, and the service matches it under that
    ''' namespace. It raises change events through the base type's RaisePropertyChanged.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),
     System.Runtime.Serialization.DataContractAttribute(Name:="SOLineChangesFromSP", Namespace:="http://schemas.datacontract.org/2004/07/RALRIREN"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute()>
    Public Class SOLineChangesFromSP

        Inherits SalesOrderLineChangesFromSP

        ''' <summary>
        ''' The list starts as Nothing, and nothing in this class creates it. Reads return Nothing
        ''' until a caller assigns a list or deserialization supplies one, so callers must check
        ''' before iterating.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private LineCustomFieldsField As System.Collections.Generic.List(Of SalesOrderLineCustomFieldChangesFromSP)

        '''<summary>
        '''Gets or sets the LineCustomFields value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>
        Public Property LineCustomFields() As System.Collections.Generic.List(Of SalesOrderLineCustomFieldChangesFromSP)
            Get
                ' The getter returns the stored list itself. A caller's Add, Remove or Clear
                ' therefore changes this object's contents directly and raises no PropertyChanged.
                Return Me.LineCustomFieldsField
            End Get
            Set
                ' The reference comparison means assigning the same list instance again raises
                ' nothing. A different list holding identical items counts as a change and is
                ' stored and announced.
                If (Object.ReferenceEquals(Me.LineCustomFieldsField, value) <> True) Then
                    Me.LineCustomFieldsField = value
                    Me.RaisePropertyChanged("LineCustomFields")
                End If
            End Set
        End Property
    End Class

End Namespace
