Option Explicit On
Option Strict Off

Imports System


Namespace Interop.QBFC16

    ''' <summary>
    ''' One line of a new sales receipt, offering both a plain item line and an item group line; the
    ''' caller fills the one the line should be.
    ''' </summary>
    Public Interface IORSalesReceiptLineAdd
        Inherits IQBBase

        ReadOnly Property SalesReceiptLineAdd As ISalesReceiptLineAdd
        ReadOnly Property SalesReceiptLineGroupAdd As ISalesReceiptLineGroupAdd
    End Interface

    ''' <summary>
    ''' Each Append call adds one more line to the receipt being built and returns it for filling.
    ''' </summary>
    Public Interface IORSalesReceiptLineAddList
        Inherits IQBBase

        Function Append() As IORSalesReceiptLineAdd
    End Interface

    ''' <summary>
    ''' ortype says which of the two line shapes this returned entry holds, and so which of the two
    ''' properties to read.
    ''' </summary>
    Public Interface IORSalesReceiptLineRet
        Inherits IQBBase

        ReadOnly Property ortype As ENORSalesReceiptLineRet
        ReadOnly Property SalesReceiptLineGroupRet As ISalesReceiptLineGroupRet
        ReadOnly Property SalesReceiptLineRet As ISalesReceiptLineRet
    End Interface

    ''' <summary>
    ''' GetAt takes an index from 0 to Count minus 1.
    ''' </summary>
    Public Interface IORSalesReceiptLineRetList
        Inherits IQBBase

        ReadOnly Property Count As Integer
        Function GetAt(index As Integer) As IORSalesReceiptLineRet
    End Interface

    ''' <summary>
    ''' Add request from AppendSalesReceiptAddRq; unlike the sales order add it carries IsPending
    ''' and has no PO number, terms, Other field or manual close flag, and its fields are set
    ''' through their SetValue calls.
    ''' </summary>
    Public Interface ISalesReceiptAdd
        Inherits IQBBase

        ReadOnly Property BillAddress As IAddress
        ReadOnly Property CustomerRef As IQBBaseRef
        ReadOnly Property DueDate As IQBDateType
        ReadOnly Property FOB As IQBStringType
        ReadOnly Property IsPending As IQBBoolType
        ReadOnly Property Memo As IQBStringType
        ReadOnly Property ORSalesReceiptLineAddList As IORSalesReceiptLineAddList
        ReadOnly Property RefNumber As IQBStringType
        ReadOnly Property ShipAddress As IAddress
        ReadOnly Property ShipDate As IQBDateType
        ReadOnly Property TxnDate As IQBDateType
    End Interface

    ''' <summary>
    ''' Same fields as a sales order plain line: ItemRef picks the item and ORRatePriceLevel gives
    ''' either a rate or a price level.
    ''' </summary>
    Public Interface ISalesReceiptLineAdd
        Inherits IQBBase

        ReadOnly Property DataExtList As IDataExtList
        ReadOnly Property Desc As IQBStringType
        ReadOnly Property InventorySiteRef As IQBBaseRef
        ReadOnly Property ItemRef As IQBBaseRef
        ReadOnly Property ORRatePriceLevel As IORRatePriceLevel
        ReadOnly Property Other1 As IQBStringType
        ReadOnly Property Other2 As IQBStringType
        ReadOnly Property Quantity As IQBQuanType
        ReadOnly Property SalesTaxCodeRef As IQBBaseRef
        ReadOnly Property UnitOfMeasure As IQBStringType
    End Interface

    ''' <summary>
    ''' Group line chosen through ItemGroupRef, with no rate, price level or tax code.
    ''' </summary>
    Public Interface ISalesReceiptLineGroupAdd
        Inherits IQBBase

        ReadOnly Property DataExtList As IDataExtList
        ReadOnly Property Desc As IQBStringType
        ReadOnly Property InventorySiteRef As IQBBaseRef
        ReadOnly Property ItemGroupRef As IQBBaseRef
        ReadOnly Property Quantity As IQBQuanType
        ReadOnly Property UnitOfMeasure As IQBStringType
    End Interface

    ''' <summary>
    ''' Returned group with its member lines nested in SalesReceiptLineRetList; unlike the sales
    ''' order group it also returns Other1 and Other2.
    ''' </summary>
    Public Interface ISalesReceiptLineGroupRet
        Inherits IQBBase

        ReadOnly Property DataExtRetList As IDataExtRetList
        ReadOnly Property Desc As IQBStringType
        ReadOnly Property IsPrintItemsInGroup As IQBBoolType
        ReadOnly Property ItemGroupRef As IQBBaseRef
        ReadOnly Property Other1 As IQBStringType
        ReadOnly Property Other2 As IQBStringType
        ReadOnly Property Quantity As IQBQuanType
        ReadOnly Property SalesReceiptLineRetList As ISalesReceiptLineRetList
        ReadOnly Property TotalAmount As IQBAmountType
        ReadOnly Property TxnLineID As IQBIDType
    End Interface

    ''' <summary>
    ''' Returned plain line; unlike a sales order line it has no Invoiced quantity, class or manual
    ''' close flag.
    ''' </summary>
    Public Interface ISalesReceiptLineRet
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

    Public Interface ISalesReceiptLineRetList
        Inherits IQBBase

        ReadOnly Property Count As Integer
        Function GetAt(index As Integer) As ISalesReceiptLineRet
    End Interface

    ''' <summary>
    ''' Query request from AppendSalesReceiptQueryRq. It filters through ORTxnQuery rather than the
    ''' no-account form used for sales orders, and offers IncludeLineItems but no IncludeLinkedTxns;
    ''' batching runs through iterator and iteratorID as for the other queries.
    ''' </summary>
    Public Interface ISalesReceiptQuery
        Inherits IQBBase

        ReadOnly Property IncludeLineItems As IQBBoolType
        ReadOnly Property iterator As IQBENiteratorType
        ReadOnly Property iteratorID As IQBStringType
        ReadOnly Property ORTxnQuery As IORTxnQuery
        ReadOnly Property OwnerIDList As IStringList
    End Interface

    ''' <summary>
    ''' One receipt from the ISalesReceiptRetList in a response Detail; unlike a returned sales
    ''' order it has no due date, terms, class or PO number.
    ''' </summary>
    Public Interface ISalesReceiptRet
        Inherits IQBBase

        ReadOnly Property BillAddress As IAddress
        ReadOnly Property CustomerMsgRef As IQBBaseRef
        ReadOnly Property CustomerRef As IQBBaseRef
        ReadOnly Property DataExtRetList As IDataExtRetList
        ReadOnly Property EditSequence As IQBIDType
        ReadOnly Property FOB As IQBStringType
        ReadOnly Property IsPending As IQBBoolType
        ReadOnly Property Memo As IQBStringType
        ReadOnly Property ORSalesReceiptLineRetList As IORSalesReceiptLineRetList
        ReadOnly Property RefNumber As IQBStringType
        ReadOnly Property SalesRepRef As IQBBaseRef
        ReadOnly Property SalesTaxTotal As IQBAmountType
        ReadOnly Property ShipAddress As IAddress
        ReadOnly Property ShipDate As IQBDateType
        ReadOnly Property ShipMethodRef As IQBBaseRef
        ReadOnly Property Subtotal As IQBAmountType
        ReadOnly Property TimeCreated As IQBDateTimeType
        ReadOnly Property TimeModified As IQBDateTimeType
        ReadOnly Property TxnDate As IQBDateType
        ReadOnly Property TxnID As IQBIDType
        ReadOnly Property TxnNumber As IQBIntType
    End Interface

    Public Interface ISalesReceiptRetList
        Inherits IQBBase

        ReadOnly Property Count As Integer
        Function GetAt(index As Integer) As ISalesReceiptRet
    End Interface
End Namespace
