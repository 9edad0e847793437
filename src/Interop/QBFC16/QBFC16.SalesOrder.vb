Option Explicit On
Option Strict Off

Imports System


Namespace Interop.QBFC16

    ''' <summary>
    ''' A single line of a new sales order, which takes one of two shapes, a plain item line or an
    ''' item group line; both are reachable here and the caller fills the one the line should be.
    ''' </summary>
    Public Interface IORSalesOrderLineAdd
        Inherits IQBBase

        ReadOnly Property SalesOrderLineAdd As ISalesOrderLineAdd
        ReadOnly Property SalesOrderLineGroupAdd As ISalesOrderLineGroupAdd
    End Interface

    ''' <summary>
    ''' Each Append call adds one more line to the order being built and hands back its choice
    ''' object to be filled.
    ''' </summary>
    Public Interface IORSalesOrderLineAddList
        Inherits IQBBase

        Function Append() As IORSalesOrderLineAdd
    End Interface

    ''' <summary>
    ''' One returned line; ortype tells whether it is a plain line or a group, so check it before
    ''' reading SalesOrderLineRet or SalesOrderLineGroupRet.
    ''' </summary>
    Public Interface IORSalesOrderLineRet
        Inherits IQBBase

        ReadOnly Property ortype As ENORSalesOrderLineRet
        ReadOnly Property SalesOrderLineGroupRet As ISalesOrderLineGroupRet
        ReadOnly Property SalesOrderLineRet As ISalesOrderLineRet
    End Interface

    ''' <summary>
    ''' GetAt takes an index from 0 to Count minus 1, the same way the response list is read at
    ''' index 0.
    ''' </summary>
    Public Interface IORSalesOrderLineRetList
        Inherits IQBBase

        ReadOnly Property Count As Integer
        Function GetAt(index As Integer) As IORSalesOrderLineRet
    End Interface

    ''' <summary>
    ''' Body of an add request obtained from AppendSalesOrderAddRq. Every property is a typed field
    ''' object that is set through its own SetValue or Add call rather than assigned, and the order
    ''' lines are added through ORSalesOrderLineAddList.
    ''' </summary>
    Public Interface ISalesOrderAdd
        Inherits IQBBase

        ReadOnly Property BillAddress As IAddress
        ReadOnly Property CustomerRef As IQBBaseRef
        ReadOnly Property DueDate As IQBDateType
        ReadOnly Property FOB As IQBStringType
        ReadOnly Property IsManuallyClosed As IQBBoolType
        ReadOnly Property Memo As IQBStringType
        ReadOnly Property ORSalesOrderLineAddList As IORSalesOrderLineAddList
        ReadOnly Property Other As IQBStringType
        ReadOnly Property PONumber As IQBStringType
        ReadOnly Property RefNumber As IQBStringType
        ReadOnly Property ShipAddress As IAddress
        ReadOnly Property ShipDate As IQBDateType
        ReadOnly Property TermsRef As IQBBaseRef
        ReadOnly Property TxnDate As IQBDateType
    End Interface

    ''' <summary>
    ''' A plain item line: ItemRef names the item, and ORRatePriceLevel carries either an explicit
    ''' rate or a price level for it.
    ''' </summary>
    Public Interface ISalesOrderLineAdd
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
    ''' A group line names an item group through ItemGroupRef; unlike the plain line it has no rate,
    ''' price level or sales tax code of its own.
    ''' </summary>
    Public Interface ISalesOrderLineGroupAdd
        Inherits IQBBase

        ReadOnly Property DataExtList As IDataExtList
        ReadOnly Property Desc As IQBStringType
        ReadOnly Property InventorySiteRef As IQBBaseRef
        ReadOnly Property ItemGroupRef As IQBBaseRef
        ReadOnly Property Quantity As IQBQuanType
        ReadOnly Property UnitOfMeasure As IQBStringType
    End Interface

    ''' <summary>
    ''' A returned group line; the lines that make up the group are nested in SalesOrderLineRetList,
    ''' and TotalAmount covers the whole group.
    ''' </summary>
    Public Interface ISalesOrderLineGroupRet
        Inherits IQBBase

        ReadOnly Property DataExtRetList As IDataExtRetList
        ReadOnly Property Desc As IQBStringType
        ReadOnly Property IsPrintItemsInGroup As IQBBoolType
        ReadOnly Property ItemGroupRef As IQBBaseRef
        ReadOnly Property Quantity As IQBQuanType
        ReadOnly Property SalesOrderLineRetList As ISalesOrderLineRetList
        ReadOnly Property TotalAmount As IQBAmountType
        ReadOnly Property TxnLineID As IQBIDType
    End Interface

    ''' <summary>
    ''' A returned plain line; Invoiced sits next to Quantity, and TxnLineID identifies this line
    ''' within its order.
    ''' </summary>
    Public Interface ISalesOrderLineRet
        Inherits IQBBase

        ReadOnly Property Amount As IQBAmountType
        ReadOnly Property ClassRef As IQBBaseRef
        ReadOnly Property DataExtRetList As IDataExtRetList
        ReadOnly Property Desc As IQBStringType
        ReadOnly Property Invoiced As IQBQuanType
        ReadOnly Property IsManuallyClosed As IQBBoolType
        ReadOnly Property ItemRef As IQBBaseRef
        ReadOnly Property ORRate As IORRate
        ReadOnly Property Other1 As IQBStringType
        ReadOnly Property Other2 As IQBStringType
        ReadOnly Property OverrideUOMSetRef As IQBBaseRef
        ReadOnly Property Quantity As IQBQuanType
        ReadOnly Property TxnLineID As IQBIDType
        ReadOnly Property UnitOfMeasure As IQBStringType
    End Interface

    Public Interface ISalesOrderLineRetList
        Inherits IQBBase

        ReadOnly Property Count As Integer
        Function GetAt(index As Integer) As ISalesOrderLineRet
    End Interface

    ''' <summary>
    ''' Query request appended by AppendSalesOrderQueryRq. A TxnID in ORTxnNoAccountQuery.TxnIDList
    ''' selects one order; otherwise the TxnFilterNoAccount date range and MaxReturned shape the
    ''' result. Adding owner ID "0" to OwnerIDList brings the public custom fields back in each
    ''' DataExtRetList.
    ''' </summary>
    Public Interface ISalesOrderQuery
        Inherits IQBBase

        ReadOnly Property IncludeLineItems As IQBBoolType
        ReadOnly Property IncludeLinkedTxns As IQBBoolType
        ''' <summary>
        ''' Set to itStart for the first batch and to itContinue, together with the iteratorID from
        ''' the previous response, for each later batch; where the negotiated version lacks it,
        ''' setting it raises qbErrNotInVer, which the caller takes as the signal to query
        ''' unbatched.
        ''' </summary>
        ReadOnly Property iterator As IQBENiteratorType
        ReadOnly Property iteratorID As IQBStringType
        ReadOnly Property ORTxnNoAccountQuery As IORTxnNoAccountQuery
        ReadOnly Property OwnerIDList As IStringList
    End Interface

    ''' <summary>
    ''' One order read from the ISalesOrderRetList that a response carries in its Detail.
    ''' </summary>
    Public Interface ISalesOrderRet
        Inherits IQBBase

        ReadOnly Property BillAddress As IAddress
        ReadOnly Property ClassRef As IQBBaseRef
        ReadOnly Property CustomerMsgRef As IQBBaseRef
        ReadOnly Property CustomerRef As IQBBaseRef
        ReadOnly Property DataExtRetList As IDataExtRetList
        ReadOnly Property DueDate As IQBDateType
        ReadOnly Property EditSequence As IQBIDType
        ReadOnly Property FOB As IQBStringType
        ReadOnly Property IsFullyInvoiced As IQBBoolType
        ReadOnly Property IsManuallyClosed As IQBBoolType
        ReadOnly Property Memo As IQBStringType
        ReadOnly Property ORSalesOrderLineRetList As IORSalesOrderLineRetList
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

    Public Interface ISalesOrderRetList
        Inherits IQBBase

        ReadOnly Property Count As Integer
        Function GetAt(index As Integer) As ISalesOrderRet
    End Interface
End Namespace
