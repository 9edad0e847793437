' Defines three data contract classes that carry company sync settings, an error code with its
' message, and customer details with contacts, custom fields and ship-to addresses, for exchange
' with a service through the DataContractSerializer. Each class keeps its values in private
' backing fields behind public properties. Each setter compares the incoming value with the stored
' one and, only when they differ, stores it and calls RaisePropertyChanged with the property's
' name so subscribers see the new value. RALRIRENCompanyInfo and RALRIRENException also implement
' IExtensibleDataObject, so members that a received message carries but these contracts do not
' declare are held in ExtensionData and written back out on the next serialization.
' CustomerInfoFromQB adds three list properties to CustomerFromQB and raises its change
' notifications through a RaisePropertyChanged it does not declare itself, so it depends on the
' base class for that method.
Imports System.Runtime.Serialization

Namespace ZaltaNex.RALRIREN
    
    ''' <summary>
    ''' The contract Name and Namespace, not the class name or the .NET namespace, decide the XML
    ''' element name and namespace that the data contract serializer matches, so editing either
    ''' argument breaks the match with the other side. SerializableAttribute also allows formatter
    ''' serialization, which copies the private fields directly and so runs no setters and raises no
    ''' PropertyChanged. The data contract serializer instead goes through the DataMember properties
    ''' and their setters.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="RALRIRENCompanyInfo", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN.LinqModel"),  _
     System.SerializableAttribute()>  _
    Public Class RALRIRENCompanyInfo
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' NonSerialized keeps this field out of formatter serialization, so on that path any
        ''' undeclared members are dropped and the field comes back as Nothing. Only the data
        ''' contract serializer fills and writes it, through ExtensionData.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField, here and on every field below, lets formatter deserialization accept a
        ''' stream written without this field instead of failing. The field is then left at its
        ''' default: 0 for CompanyIDField and Nothing for every other field.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private QB_RALRIREN_PWField As String
        
        ''' <summary>
        ''' Nullable(Of Integer) lets Nothing stand for an absent or nil value, distinct from 0.
        ''' Nothing in this class limits the range, so negative numbers are stored as given.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RecordsPerBlockField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private YearsTransactionHistoryField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PartialSyncHoursField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PartialSyncIntervalMinutesField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PartialSyncIntervalMinutesForUploadField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PartialSyncIntervalMinutesForDownloadField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UserNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UploadLogsToRALRIRENField As System.Nullable(Of Boolean)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LogVerbosityField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DoFullSyncNextTimeField As System.Nullable(Of Boolean)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NotificationEmail1Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NotificationEmail2Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NotificationEmail3Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LastNotificationEmailedField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Byte limits these two hours to 0 through 255, and no narrower check such as 0 to 23 is
        ''' made anywhere in this class.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NotificationBeginSyncUTHourField As System.Nullable(Of Byte)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NotificationEndSyncUTHourField As System.Nullable(Of Byte)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SendNotificationEveryXMinutesField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RegularSyncDaysField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RegularSyncStartMinuteField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SyncTheseEntitiesField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BeginSyncHourInLocalTimeField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EndSyncHourInLocalTimeField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DownloadTheseEntitiesField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UploadTheseEntitiesField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PersistentTimeoutForPartialSyncsField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PersistentTimeoutForFullSyncsField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' The data contract serializer sets this during deserialization with members it found but
        ''' could not map, and reads it when serializing so they are written back. Code that copies
        ''' settings into a new instance without also copying this property drops them.
        ''' </summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                ' Unlike the data-member setters, this stores the object without comparing it or
                ' raising PropertyChanged, so changes to extension data are never announced.
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Members without an Order are written first, alphabetically, ahead of all ordered
        ''' members. Here that gives CompanyID, CompanyName, QB_RALRIREN_PW, RecordsPerBlock and
        ''' YearsTransactionHistory, then PartialSyncHours (Order 5) through
        ''' PersistentTimeoutForFullSyncs (Order 28). Renaming one of the first five or changing any
        ''' Order moves its element and can break the match with the service's schema.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CompanyID() As Integer
            Get
                Return Me.CompanyIDField
            End Get
            Set
                ' Integer.Equals compares values, so assigning the current ID again raises
                ' nothing. CompanyID is not nullable and its DataMember is not required, so a
                ' message without it deserializes to 0, the same as an explicit 0.
                If (Me.CompanyIDField.Equals(value) <> true) Then
                    Me.CompanyIDField = value
                    Me.RaisePropertyChanged("CompanyID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CompanyName() As String
            Get
                Return Me.CompanyNameField
            End Get
            Set
                ' Strings are compared here by reference, not by content. Setting CompanyName from
                ' Nothing to a string raises the event, and setting the same instance again does
                ' not, but assigning a different String object with the same characters still
                ' stores it and raises PropertyChanged. The other string and list setters below
                ' behave the same way.
                If (Object.ReferenceEquals(Me.CompanyNameField, value) <> true) Then
                    Me.CompanyNameField = value
                    Me.RaisePropertyChanged("CompanyName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property QB_RALRIREN_PW() As String
            Get
                Return Me.QB_RALRIREN_PWField
            End Get
            Set
                If (Object.ReferenceEquals(Me.QB_RALRIREN_PWField, value) <> true) Then
                    Me.QB_RALRIREN_PWField = value
                    Me.RaisePropertyChanged("QB_RALRIREN_PW")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property RecordsPerBlock() As System.Nullable(Of Integer)
            Get
                Return Me.RecordsPerBlockField
            End Get
            Set
                ' Nullable(Of T).Equals treats two Nothing values as equal and otherwise compares
                ' the underlying values. So Nothing to 500 raises PropertyChanged, 500 to 500
                ' raises nothing, and 500 to Nothing raises it again; every nullable setter below
                ' follows this rule.
                If (Me.RecordsPerBlockField.Equals(value) <> true) Then
                    Me.RecordsPerBlockField = value
                    Me.RaisePropertyChanged("RecordsPerBlock")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property YearsTransactionHistory() As System.Nullable(Of Integer)
            Get
                Return Me.YearsTransactionHistoryField
            End Get
            Set
                If (Me.YearsTransactionHistoryField.Equals(value) <> true) Then
                    Me.YearsTransactionHistoryField = value
                    Me.RaisePropertyChanged("YearsTransactionHistory")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Orders 5 through 28 are consecutive and each is used once. Two members sharing an Order
        ''' would fall back to alphabetical order between themselves.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
        Public Property PartialSyncHours() As System.Nullable(Of Integer)
            Get
                Return Me.PartialSyncHoursField
            End Get
            Set
                If (Me.PartialSyncHoursField.Equals(value) <> true) Then
                    Me.PartialSyncHoursField = value
                    Me.RaisePropertyChanged("PartialSyncHours")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
        Public Property PartialSyncIntervalMinutes() As System.Nullable(Of Integer)
            Get
                Return Me.PartialSyncIntervalMinutesField
            End Get
            Set
                If (Me.PartialSyncIntervalMinutesField.Equals(value) <> true) Then
                    Me.PartialSyncIntervalMinutesField = value
                    Me.RaisePropertyChanged("PartialSyncIntervalMinutes")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=7)>  _
        Public Property PartialSyncIntervalMinutesForUpload() As System.Nullable(Of Integer)
            Get
                Return Me.PartialSyncIntervalMinutesForUploadField
            End Get
            Set
                If (Me.PartialSyncIntervalMinutesForUploadField.Equals(value) <> true) Then
                    Me.PartialSyncIntervalMinutesForUploadField = value
                    Me.RaisePropertyChanged("PartialSyncIntervalMinutesForUpload")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)>  _
        Public Property PartialSyncIntervalMinutesForDownload() As System.Nullable(Of Integer)
            Get
                Return Me.PartialSyncIntervalMinutesForDownloadField
            End Get
            Set
                If (Me.PartialSyncIntervalMinutesForDownloadField.Equals(value) <> true) Then
                    Me.PartialSyncIntervalMinutesForDownloadField = value
                    Me.RaisePropertyChanged("PartialSyncIntervalMinutesForDownload")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=9)>  _
        Public Property UserName() As String
            Get
                Return Me.UserNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.UserNameField, value) <> true) Then
                    Me.UserNameField = value
                    Me.RaisePropertyChanged("UserName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=10)>  _
        Public Property UploadLogsToRALRIREN() As System.Nullable(Of Boolean)
            Get
                Return Me.UploadLogsToRALRIRENField
            End Get
            Set
                ' Nullable(Of Boolean) has three states, and moving from True to Nothing counts as
                ' a change that raises PropertyChanged. Code reading the value has to check
                ' HasValue, since Nothing is neither True nor False.
                If (Me.UploadLogsToRALRIRENField.Equals(value) <> true) Then
                    Me.UploadLogsToRALRIRENField = value
                    Me.RaisePropertyChanged("UploadLogsToRALRIREN")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=11)>  _
        Public Property LogVerbosity() As System.Nullable(Of Integer)
            Get
                Return Me.LogVerbosityField
            End Get
            Set
                If (Me.LogVerbosityField.Equals(value) <> true) Then
                    Me.LogVerbosityField = value
                    Me.RaisePropertyChanged("LogVerbosity")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=12)>  _
        Public Property DoFullSyncNextTime() As System.Nullable(Of Boolean)
            Get
                Return Me.DoFullSyncNextTimeField
            End Get
            Set
                If (Me.DoFullSyncNextTimeField.Equals(value) <> true) Then
                    Me.DoFullSyncNextTimeField = value
                    Me.RaisePropertyChanged("DoFullSyncNextTime")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=13)>  _
        Public Property NotificationEmail1() As String
            Get
                Return Me.NotificationEmail1Field
            End Get
            Set
                ' The setter stores any string, including an empty one or text that is not an
                ' address; NotificationEmail2 and NotificationEmail3 work the same way.
                If (Object.ReferenceEquals(Me.NotificationEmail1Field, value) <> true) Then
                    Me.NotificationEmail1Field = value
                    Me.RaisePropertyChanged("NotificationEmail1")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=14)>  _
        Public Property NotificationEmail2() As String
            Get
                Return Me.NotificationEmail2Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.NotificationEmail2Field, value) <> true) Then
                    Me.NotificationEmail2Field = value
                    Me.RaisePropertyChanged("NotificationEmail2")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=15)>  _
        Public Property NotificationEmail3() As String
            Get
                Return Me.NotificationEmail3Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.NotificationEmail3Field, value) <> true) Then
                    Me.NotificationEmail3Field = value
                    Me.RaisePropertyChanged("NotificationEmail3")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=16)>  _
        Public Property LastNotificationEmailed() As System.Nullable(Of Date)
            Get
                Return Me.LastNotificationEmailedField
            End Get
            Set
                ' Date equality compares only ticks and ignores Kind. Replacing a Local value with
                ' a Utc value of the same ticks therefore raises no PropertyChanged and keeps the
                ' old Kind, while going from Nothing to any Date raises it.
                If (Me.LastNotificationEmailedField.Equals(value) <> true) Then
                    Me.LastNotificationEmailedField = value
                    Me.RaisePropertyChanged("LastNotificationEmailed")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=17)>  _
        Public Property NotificationBeginSyncUTHour() As System.Nullable(Of Byte)
            Get
                Return Me.NotificationBeginSyncUTHourField
            End Get
            Set
                ' These hours are Byte, while BeginSyncHourInLocalTime and EndSyncHourInLocalTime
                ' are Integer, so copying from the Integer pair into this one needs a narrowing
                ' conversion that fails for values outside 0 to 255.
                If (Me.NotificationBeginSyncUTHourField.Equals(value) <> true) Then
                    Me.NotificationBeginSyncUTHourField = value
                    Me.RaisePropertyChanged("NotificationBeginSyncUTHour")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=18)>  _
        Public Property NotificationEndSyncUTHour() As System.Nullable(Of Byte)
            Get
                Return Me.NotificationEndSyncUTHourField
            End Get
            Set
                If (Me.NotificationEndSyncUTHourField.Equals(value) <> true) Then
                    Me.NotificationEndSyncUTHourField = value
                    Me.RaisePropertyChanged("NotificationEndSyncUTHour")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Zero, negative values and Nothing can all be stored here, because this class does not
        ''' guard against any of them.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=19)>  _
        Public Property SendNotificationEveryXMinutes() As System.Nullable(Of Integer)
            Get
                Return Me.SendNotificationEveryXMinutesField
            End Get
            Set
                If (Me.SendNotificationEveryXMinutesField.Equals(value) <> true) Then
                    Me.SendNotificationEveryXMinutesField = value
                    Me.RaisePropertyChanged("SendNotificationEveryXMinutes")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=20)>  _
        Public Property RegularSyncDays() As String
            Get
                Return Me.RegularSyncDaysField
            End Get
            Set
                ' RegularSyncDays is kept as one opaque string that this class neither parses nor
                ' checks, so whatever format it follows is not enforced here.
                If (Object.ReferenceEquals(Me.RegularSyncDaysField, value) <> true) Then
                    Me.RegularSyncDaysField = value
                    Me.RaisePropertyChanged("RegularSyncDays")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=21)>  _
        Public Property RegularSyncStartMinute() As System.Nullable(Of Integer)
            Get
                Return Me.RegularSyncStartMinuteField
            End Get
            Set
                If (Me.RegularSyncStartMinuteField.Equals(value) <> true) Then
                    Me.RegularSyncStartMinuteField = value
                    Me.RaisePropertyChanged("RegularSyncStartMinute")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' SyncTheseEntities, DownloadTheseEntities and UploadTheseEntities are three separate
        ''' strings with Orders 22, 25 and 26. The setters keep no relation between them, so
        ''' changing one leaves the other two as they were.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=22)>  _
        Public Property SyncTheseEntities() As String
            Get
                Return Me.SyncTheseEntitiesField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SyncTheseEntitiesField, value) <> true) Then
                    Me.SyncTheseEntitiesField = value
                    Me.RaisePropertyChanged("SyncTheseEntities")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=23)>  _
        Public Property BeginSyncHourInLocalTime() As System.Nullable(Of Integer)
            Get
                Return Me.BeginSyncHourInLocalTimeField
            End Get
            Set
                ' Any Integer is accepted here, including values outside 0 to 23 or a begin hour
                ' later than EndSyncHourInLocalTime, because the class does not relate the two.
                If (Me.BeginSyncHourInLocalTimeField.Equals(value) <> true) Then
                    Me.BeginSyncHourInLocalTimeField = value
                    Me.RaisePropertyChanged("BeginSyncHourInLocalTime")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=24)>  _
        Public Property EndSyncHourInLocalTime() As System.Nullable(Of Integer)
            Get
                Return Me.EndSyncHourInLocalTimeField
            End Get
            Set
                If (Me.EndSyncHourInLocalTimeField.Equals(value) <> true) Then
                    Me.EndSyncHourInLocalTimeField = value
                    Me.RaisePropertyChanged("EndSyncHourInLocalTime")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=25)>  _
        Public Property DownloadTheseEntities() As String
            Get
                Return Me.DownloadTheseEntitiesField
            End Get
            Set
                If (Object.ReferenceEquals(Me.DownloadTheseEntitiesField, value) <> true) Then
                    Me.DownloadTheseEntitiesField = value
                    Me.RaisePropertyChanged("DownloadTheseEntities")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=26)>  _
        Public Property UploadTheseEntities() As String
            Get
                Return Me.UploadTheseEntitiesField
            End Get
            Set
                If (Object.ReferenceEquals(Me.UploadTheseEntitiesField, value) <> true) Then
                    Me.UploadTheseEntitiesField = value
                    Me.RaisePropertyChanged("UploadTheseEntities")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=27)>  _
        Public Property PersistentTimeoutForPartialSyncs() As System.Nullable(Of Integer)
            Get
                Return Me.PersistentTimeoutForPartialSyncsField
            End Get
            Set
                If (Me.PersistentTimeoutForPartialSyncsField.Equals(value) <> true) Then
                    Me.PersistentTimeoutForPartialSyncsField = value
                    Me.RaisePropertyChanged("PersistentTimeoutForPartialSyncs")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 28 is the last one, so a member added with a higher Order is written after this
        ''' one. A member added with no Order would be written among the first five, alphabetically,
        ''' and shift their positions.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=28)>  _
        Public Property PersistentTimeoutForFullSyncs() As System.Nullable(Of Integer)
            Get
                Return Me.PersistentTimeoutForFullSyncsField
            End Get
            Set
                If (Me.PersistentTimeoutForFullSyncsField.Equals(value) <> true) Then
                    Me.PersistentTimeoutForFullSyncsField = value
                    Me.RaisePropertyChanged("PersistentTimeoutForFullSyncs")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Handlers run synchronously on whichever thread runs the setter, including the
        ''' serializer's thread during deserialization. A freshly created instance has no handlers
        ''' attached until code subscribes.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Each setter calls this only after assigning the backing field, so a handler reading the
        ''' property sees the new value. It is Protected so derived classes can raise notifications
        ''' for their own properties, and with no handler attached RaiseEvent does nothing.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' RALRIRENException inherits Object, not System.Exception, so it cannot be thrown or caught. It
    ''' only carries an error code and message as data, under a different contract namespace from
    ''' RALRIRENCompanyInfo.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN"),  _
     System.SerializableAttribute()>  _
    Public Class RALRIRENException
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Excluded from formatter serialization for the same reason as in RALRIRENCompanyInfo; it
        ''' still keeps undeclared members for the data contract serializer.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RALRIRENErrorCodeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RALRIRENErrorMessageField As String
        
        ''' <summary>
        ''' Has the same round-trip role as in RALRIRENCompanyInfo: members of an incoming error
        ''' message that this contract lacks are kept here and written back out.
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
        ''' Neither member has an Order, so alphabetical order writes RALRIRENErrorCode before
        ''' RALRIRENErrorMessage. The code is a String, compared and stored as text and never parsed
        ''' as a number.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property RALRIRENErrorCode() As String
            Get
                Return Me.RALRIRENErrorCodeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.RALRIRENErrorCodeField, value) <> true) Then
                    Me.RALRIRENErrorCodeField = value
                    Me.RaisePropertyChanged("RALRIRENErrorCode")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property RALRIRENErrorMessage() As String
            Get
                Return Me.RALRIRENErrorMessageField
            End Get
            Set
                If (Object.ReferenceEquals(Me.RALRIRENErrorMessageField, value) <> true) Then
                    Me.RALRIRENErrorMessageField = value
                    Me.RaisePropertyChanged("RALRIRENErrorMessage")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Raises the event with Me as sender and passes the name through unchecked, exactly as
        ''' each setter supplies it.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Shares RALRIRENException's contract namespace but differs from RALRIRENCompanyInfo's, and
    ''' this Name and Namespace, not the base class's contract, identify the type on the wire. The
    ''' class does not itself implement IExtensibleDataObject or INotifyPropertyChanged, so any such
    ''' support comes from CustomerFromQB.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="CustomerInfoFromQB", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN"),  _
     System.SerializableAttribute()>  _
    Public Class CustomerInfoFromQB
        Inherits CustomerFromQB
        
        ''' <summary>
        ''' The three list fields start as Nothing, not as empty lists, and stay Nothing when a
        ''' message leaves them out, so callers must check for Nothing before iterating.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CustomerContactsField As System.Collections.Generic.List(Of CustomerContactFromQB)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CustomerCustomFieldsField As System.Collections.Generic.List(Of CustomerCustomFieldFromQB)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ShipToAddressesField As System.Collections.Generic.List(Of ShipToAddressFromQB)
        
        ''' <summary>
        ''' Data members declared by base classes are written before a derived class's own. These
        ''' three have no Order, so they follow in alphabetical order: CustomerContacts,
        ''' CustomerCustomFields, ShipToAddresses.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CustomerContacts() As System.Collections.Generic.List(Of CustomerContactFromQB)
            Get
                Return Me.CustomerContactsField
            End Get
            Set
                ' Because the comparison is by reference, only assigning a different list object
                ' raises PropertyChanged. Calling Add, Remove or Clear on the current list changes
                ' its contents without any notification from this class.
                If (Object.ReferenceEquals(Me.CustomerContactsField, value) <> true) Then
                    Me.CustomerContactsField = value
                    Me.RaisePropertyChanged("CustomerContacts")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CustomerCustomFields() As System.Collections.Generic.List(Of CustomerCustomFieldFromQB)
            Get
                Return Me.CustomerCustomFieldsField
            End Get
            Set
                ' RaisePropertyChanged is not declared in this class, so this call resolves to an
                ' accessible member inherited from CustomerFromQB.
                If (Object.ReferenceEquals(Me.CustomerCustomFieldsField, value) <> true) Then
                    Me.CustomerCustomFieldsField = value
                    Me.RaisePropertyChanged("CustomerCustomFields")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ShipToAddresses() As System.Collections.Generic.List(Of ShipToAddressFromQB)
            Get
                Return Me.ShipToAddressesField
            End Get
            Set
                ' Assigning Nothing over an existing list counts as a change and raises
                ' PropertyChanged, while assigning Nothing when the field is already Nothing does
                ' not.
                If (Object.ReferenceEquals(Me.ShipToAddressesField, value) <> true) Then
                    Me.ShipToAddressesField = value
                    Me.RaisePropertyChanged("ShipToAddresses")
                End If
            End Set
        End Property
    End Class
End Namespace
