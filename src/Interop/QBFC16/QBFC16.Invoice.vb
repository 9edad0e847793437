Option Explicit On
Option Strict Off

Imports System


Namespace Interop.QBFC16

    ''' <summary>
    ''' Declares the invoice shapes: requests to add an invoice or to query invoices, and the
    ''' returned invoice with its lines. An add request is built top down: IInvoiceAdd holds the
    ''' header, and each Append on ORInvoiceLineAddList yields an IORInvoiceLineAdd whose
    ''' InvoiceLineAdd or InvoiceLineGroupAdd carries one line. A query runs from IInvoiceQuery
    ''' through ORInvoiceQuery to IInvoiceFilter, which holds the entity, date-range and count
    ''' limits. Results come back as IInvoiceRetList, each IInvoiceRet holding an
    ''' IORInvoiceLineRetList whose entries put an ortype beside a plain line and a group line, and
    ''' a group line nests its own IInvoiceLineRetList. Every member is read-only and returns an
    ''' object, so callers fill a request by working on the returned objects, never by assigning the
    ''' property.
    ''' </summary>
    Public Interface IInvoiceAdd
        Inherits IQBBase

        ReadOnly Property BillAddress As IAddress
        ReadOnly Property CustomerRef As IQBBaseRef
        ReadOnly Property DueDate As IQBDateType
        ReadOnly Property FOB As IQBStringType
        ReadOnly Property IsPending As IQBBoolType
        ReadOnly Property Memo As IQBStringType
        ''' <summary>
        ''' Lines are added only through Append on this list, which has no Count or GetAt, so the
        ''' lines of an add request cannot be read back through it.
        ''' </summary>
        ReadOnly Property ORInvoiceLineAddList As IORInvoiceLineAddList
        ReadOnly Property Other As IQBStringType
        ReadOnly Property PONumber As IQBStringType
        ReadOnly Property RefNumber As IQBStringType
        ReadOnly Property ShipAddress As IAddress
        ReadOnly Property ShipDate As IQBDateType
        ReadOnly Property TermsRef As IQBBaseRef
        ReadOnly Property TxnDate As IQBDateType
    End Interface

    Public Interface IInvoiceFilter
        Inherits IQBBase

        ReadOnly Property EntityFilter As IEntityFilter
        ''' <summary>
        ''' The count limit sits in the same filter object as the entity and date-range filters, so
        ''' all three are set on the one IInvoiceFilter reached through
        ''' IInvoiceQuery.ORInvoiceQuery.
        ''' </summary>
        ReadOnly Property MaxReturned As IQBIntType
        ReadOnly Property ORDateRangeFilter As IORDateRangeFilter
    End Interface

    Public Interface IInvoiceLineAdd
        Inherits IQBBase

        ReadOnly Property DataExtList As IDataExtList
        ReadOnly Property Desc As IQBStringType
        ReadOnly Property InventorySiteRef As IQBBaseRef
        ReadOnly Property ItemRef As IQBBaseRef
        ''' <summary>
        ''' Rate and price level come through one IORRatePriceLevel object rather than as separate
        ''' properties; returned lines use the distinct IORRate type instead.
        ''' </summary>
        ReadOnly Property ORRatePriceLevel As IORRatePriceLevel
        ReadOnly Property Other1 As IQBStringType
        ReadOnly Property Other2 As IQBStringType
        ReadOnly Property Quantity As IQBQuanType
        ReadOnly Property SalesTaxCodeRef As IQBBaseRef
        ReadOnly Property UnitOfMeasure As IQBStringType
    End Interface

    ''' <summary>
    ''' Group line for an add request: it names an item group by ItemGroupRef with a quantity, and
    ''' has no rate, price or sales-tax code, unlike IInvoiceLineAdd.
    ''' </summary>
    Public Interface IInvoiceLineGroupAdd
        Inherits IQBBase

        ReadOnly Property DataExtList As IDataExtList
        ReadOnly Property Desc As IQBStringType
        ReadOnly Property InventorySiteRef As IQBBaseRef
        ReadOnly Property ItemGroupRef As IQBBaseRef
        ReadOnly Property Quantity As IQBQuanType
        ReadOnly Property UnitOfMeasure As IQBStringType
    End Interface

    ''' <summary>
    ''' Group line as returned: its component lines sit in InvoiceLineRetList, and TotalAmount and
    ''' IsPrintItemsInGroup appear here but not on the add shape.
    ''' </summary>
    Public Interface IInvoiceLineGroupRet
        Inherits IQBBase

        ReadOnly Property DataExtRetList As IDataExtRetList
        ReadOnly Property Desc As IQBStringType
        ReadOnly Property InvoiceLineRetList As IInvoiceLineRetList
        ReadOnly Property IsPrintItemsInGroup As IQBBoolType
        ReadOnly Property ItemGroupRef As IQBBaseRef
        ReadOnly Property Other1 As IQBStringType
        ReadOnly Property Other2 As IQBStringType
        ReadOnly Property Quantity As IQBQuanType
        ReadOnly Property TotalAmount As IQBAmountType
        ReadOnly Property TxnLineID As IQBIDType
    End Interface

    Public Interface IInvoiceLineRet
        Inherits IQBBase

        ReadOnly Property Amount As IQBAmountType
        ReadOnly Property DataExtRetList As IDataExtRetList
        ReadOnly Property Desc As IQBStringType
        ReadOnly Property ItemRef As IQBBaseRef
        ReadOnly Property ORRate As IORRate
        ReadOnly Property Other1 As IQBStringType
        ReadOnly Property Other2 As IQBStringType
        ReadOnly Property OverrideUOMSetRef As IQBBaseRef
        ReadOnly Property Quantity As IQBQuanType
        ReadOnly Property TxnLineID As IQBIDType
        ReadOnly Property UnitOfMeasure As IQBStringType
    End Interface

    ''' <summary>
    ''' Indexed list of the plain lines inside one group line; a caller walks it by index up to
    ''' Count.
    ''' </summary>
    Public Interface IInvoiceLineRetList
        Inherits IQBBase

        ReadOnly Property Count As Integer
        Function GetAt(index As Integer) As IInvoiceLineRet
    End Interface

    Public Interface IInvoiceQuery
        Inherits IQBBase

        ''' <summary>
        ''' These two flags sit on the query itself, beside the filter reached through
        ''' ORInvoiceQuery.
        ''' </summary>
        ReadOnly Property IncludeLineItems As IQBBoolType
        ReadOnly Property IncludeLinkedTxns As IQBBoolType
        ReadOnly Property iterator As IQBENiteratorType
        ReadOnly Property iteratorID As IQBStringType
        ReadOnly Property ORInvoiceQuery As IORInvoiceQuery
        ReadOnly Property OwnerIDList As IStringList
    End Interface

    ''' <summary>
    ''' Returned invoice header; TimeCreated and TimeModified are date-time values, while TxnDate,
    ''' DueDate and ShipDate are plain dates.
    ''' </summary>
    Public Interface IInvoiceRet
        Inherits IQBBase

        ReadOnly Property AppliedAmount As IQBAmountType
        ReadOnly Property BalanceRemaining As IQBAmountType
        ReadOnly Property BillAddress As IAddress
        ReadOnly Property CustomerMsgRef As IQBBaseRef
        ReadOnly Property CustomerRef As IQBBaseRef
        ReadOnly Property DataExtRetList As IDataExtRetList
        ReadOnly Property DueDate As IQBDateType
        ReadOnly Property EditSequence As IQBIDType
        ReadOnly Property FOB As IQBStringType
        ReadOnly Property IsFinanceCharge As IQBBoolType
        ReadOnly Property IsPending As IQBBoolType
        ReadOnly Property LinkedTxnList As ILinkedTxnList
        ReadOnly Property Memo As IQBStringType
        ReadOnly Property ORInvoiceLineRetList As IORInvoiceLineRetList
        ReadOnly Property PONumber As IQBStringType
        ReadOnly Property RefNumber As IQBStringType
        ReadOnly Property SalesRepRef As IQBBaseRef
        ReadOnly Property SalesTaxTotal As IQBAmountType
        ReadOnly Property ShipAddress As IAddress
        ReadOnly Property ShipDate As IQBDateType
        ReadOnly Property ShipMethodRef As IQBBaseRef
        ReadOnly Property Subtotal As IQBAmountType
        ReadOnly Property TermsRef As IQBBaseRef
        ReadOnly Property TimeCreated As IQBDateTimeType
        ReadOnly Property TimeModified As IQBDateTimeType
        ReadOnly Property TxnDate As IQBDateType
        ReadOnly Property TxnID As IQBIDType
        ReadOnly Property TxnNumber As IQBIntType
    End Interface

    Public Interface IInvoiceRetList
        Inherits IQBBase

        ReadOnly Property Count As Integer
        Function GetAt(index As Integer) As IInvoiceRet
    End Interface

    Public Interface IORInvoiceLineAdd
        Inherits IQBBase

        ReadOnly Property InvoiceLineAdd As IInvoiceLineAdd
        ReadOnly Property InvoiceLineGroupAdd As IInvoiceLineGroupAdd
    End Interface

    Public Interface IORInvoiceLineAddList
        Inherits IQBBase

        Function Append() As IORInvoiceLineAdd
    End Interface

    ''' <summary>
    ''' ortype, of type ENORInvoiceLineRet, is given beside both line shapes, so a reader checks it
    ''' before choosing InvoiceLineRet or InvoiceLineGroupRet.
    ''' </summary>
    Public Interface IORInvoiceLineRet
        Inherits IQBBase

        ReadOnly Property InvoiceLineGroupRet As IInvoiceLineGroupRet
        ReadOnly Property InvoiceLineRet As IInvoiceLineRet
        ReadOnly Property ortype As ENORInvoiceLineRet
    End Interface

    Public Interface IORInvoiceLineRetList
        Inherits IQBBase

        ReadOnly Property Count As Integer
        Function GetAt(index As Integer) As IORInvoiceLineRet
    End Interface

    Public Interface IORInvoiceQuery
        Inherits IQBBase

        ''' <summary>
        ''' InvoiceFilter is the only member, so every invoice query declared here is narrowed
        ''' through that filter.
        ''' </summary>
        ReadOnly Property InvoiceFilter As IInvoiceFilter
    End Interface
End Namespace
