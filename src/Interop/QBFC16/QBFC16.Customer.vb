Option Explicit On
Option Strict Off

Imports System


Namespace Interop.QBFC16

    ''' <summary>
    ''' One contact of a customer, returned with its own ListID and creation and modification times.
    ''' Name parts are separate string holders.
    ''' </summary>
    Public Interface IContactsRet
        Inherits IQBBase

        ReadOnly Property FirstName As IQBStringType
        ReadOnly Property JobTitle As IQBStringType
        ReadOnly Property LastName As IQBStringType
        ReadOnly Property ListID As IQBIDType
        ReadOnly Property MiddleName As IQBStringType
        ReadOnly Property Salutation As IQBStringType
        ReadOnly Property TimeCreated As IQBDateTimeType
        ReadOnly Property TimeModified As IQBDateTimeType
    End Interface

    ''' <summary>
    ''' Walked with Count and GetAt from ICustomerRet.ContactsRetList.
    ''' </summary>
    Public Interface IContactsRetList
        Inherits IQBBase

        ReadOnly Property Count As Integer
        Function GetAt(index As Integer) As IContactsRet
    End Interface

    ''' <summary>
    ''' A new customer is described by setting holders. Billing and shipping addresses are both full
    ''' IAddress blocks, and CreditLimit is an amount holder set as a Double or a string.
    ''' </summary>
    Public Interface ICustomerAdd
        Inherits IQBBase

        ReadOnly Property AltPhone As IQBStringType
        ReadOnly Property BillAddress As IAddress
        ReadOnly Property CompanyName As IQBStringType
        ReadOnly Property Contact As IQBStringType
        ReadOnly Property CreditLimit As IQBAmountType
        ReadOnly Property CustomerTypeRef As IQBBaseRef
        ReadOnly Property Email As IQBStringType
        ReadOnly Property Fax As IQBStringType
        ReadOnly Property FirstName As IQBStringType
        ReadOnly Property IsActive As IQBBoolType
        ReadOnly Property JobTypeRef As IQBBaseRef
        ReadOnly Property LastName As IQBStringType
        ReadOnly Property MiddleName As IQBStringType
        ReadOnly Property Name As IQBStringType
        ReadOnly Property Notes As IQBStringType
        ReadOnly Property Phone As IQBStringType
        ReadOnly Property SalesRepRef As IQBBaseRef
        ReadOnly Property ShipAddress As IAddress
        ReadOnly Property TermsRef As IQBBaseRef
    End Interface

    ''' <summary>
    ''' Member for member the same as IListFilter in the filters file, but declared as a separate
    ''' type. Code written against one interface does not accept the other.
    ''' </summary>
    Public Interface ICustomerListFilter
        Inherits IQBBase

        ''' <summary>
        ''' The active-status holder declares setters and length queries but no GetValue, so a
        ''' filter value can be written but not read back through it.
        ''' </summary>
        ReadOnly Property ActiveStatus As IQBENActiveStatusType
        ReadOnly Property FromModifiedDate As IQBDateTimeType
        ReadOnly Property MaxReturned As IQBIntType
        ReadOnly Property ORNameFilter As IORNameFilter
        ReadOnly Property ToModifiedDate As IQBDateTimeType
    End Interface

    ''' <summary>
    ''' ORCustomerListQuery picks the selection: names, IDs, or a CustomerListFilter. Iterator and
    ''' iteratorID are set in the same way as on the transaction queries.
    ''' </summary>
    Public Interface ICustomerQuery
        Inherits IQBBase

        ReadOnly Property iterator As IQBENiteratorType
        ReadOnly Property iteratorID As IQBStringType
        ReadOnly Property ORCustomerListQuery As IORCustomerListQuery
        ReadOnly Property OwnerIDList As IStringList
    End Interface

    ''' <summary>
    ''' The returned customer has no ShipAddress. Shipping addresses come back as a
    ''' ShipToAddressList of IShipToAddress entries, a different shape from the IAddress sent in
    ''' ICustomerAdd. Balance and TotalBalance are two separate amount holders, and ParentRef and
    ''' PriceLevelRef appear only on this returned shape.
    ''' </summary>
    Public Interface ICustomerRet
        Inherits IQBBase

        ReadOnly Property AdditionalNotesRetList As IAdditionalNotesRetList
        ReadOnly Property AltPhone As IQBStringType
        ReadOnly Property Balance As IQBAmountType
        ReadOnly Property BillAddress As IAddress
        ReadOnly Property Contact As IQBStringType
        ReadOnly Property ContactsRetList As IContactsRetList
        ReadOnly Property CreditLimit As IQBAmountType
        ReadOnly Property CustomerTypeRef As IQBBaseRef
        ReadOnly Property DataExtRetList As IDataExtRetList
        ''' <summary>
        ''' EditSequence is an ID holder whose value is read as a string.
        ''' </summary>
        ReadOnly Property EditSequence As IQBIDType
        ReadOnly Property Email As IQBStringType
        ReadOnly Property Fax As IQBStringType
        ReadOnly Property FirstName As IQBStringType
        ReadOnly Property FullName As IQBStringType
        ReadOnly Property IsActive As IQBBoolType
        ReadOnly Property JobTypeRef As IQBBaseRef
        ReadOnly Property LastName As IQBStringType
        ReadOnly Property ListID As IQBIDType
        ReadOnly Property MiddleName As IQBStringType
        ReadOnly Property Name As IQBStringType
        ReadOnly Property Notes As IQBStringType
        ReadOnly Property ParentRef As IQBBaseRef
        ReadOnly Property Phone As IQBStringType
        ReadOnly Property PriceLevelRef As IQBBaseRef
        ReadOnly Property SalesRepRef As IQBBaseRef
        ReadOnly Property SalesTaxCodeRef As IQBBaseRef
        ReadOnly Property ShipToAddressList As IShipToAddressList
        ReadOnly Property TermsRef As IQBBaseRef
        ReadOnly Property TimeCreated As IQBDateTimeType
        ReadOnly Property TimeModified As IQBDateTimeType
        ReadOnly Property TotalBalance As IQBAmountType
    End Interface

    ''' <summary>
    ''' Count and GetAt walk the returned customers.
    ''' </summary>
    Public Interface ICustomerRetList
        Inherits IQBBase

        ReadOnly Property Count As Integer
        Function GetAt(index As Integer) As ICustomerRet
    End Interface

    ''' <summary>
    ''' Offers three alternative ways to select customers: a full-name list, a ListID list, or
    ''' CustomerListFilter. The string lists are filled through Add.
    ''' </summary>
    Public Interface IORCustomerListQuery
        Inherits IQBBase

        ReadOnly Property CustomerListFilter As ICustomerListFilter
        ReadOnly Property FullNameList As IStringList
        ReadOnly Property ListIDList As IStringList
    End Interface
End Namespace
