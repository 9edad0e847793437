Option Explicit On
Option Strict Off

Imports System


Namespace Interop.QBFC16

    ''' <summary>
    ''' Declares the shapes for querying purchase orders and reading them with their lines.
    ''' IPurchaseOrderQuery narrows through IORTxnQuery and sets line and linked-transaction flags,
    ''' and results arrive as IPurchaseOrderRetList. Each IPurchaseOrderRet holds an
    ''' IORPurchaseOrderLineRetList whose entries pair an ortype with a plain line and a group line,
    ''' and a group line nests its own IPurchaseOrderLineRetList. The layout follows the invoice
    ''' result types, with receiving and closing state added on each line and on the order.
    ''' </summary>
    Public Interface IORPurchaseOrderLineRet
        Inherits IQBBase

        ReadOnly Property ortype As ENORPurchaseOrderLineRet
        ReadOnly Property PurchaseOrderLineGroupRet As IPurchaseOrderLineGroupRet
        ReadOnly Property PurchaseOrderLineRet As IPurchaseOrderLineRet
    End Interface

    Public Interface IORPurchaseOrderLineRetList
        Inherits IQBBase

        ReadOnly Property Count As Integer
        Function GetAt(index As Integer) As IORPurchaseOrderLineRet
    End Interface

    ''' <summary>
    ''' TotalAmount is given on the group beside its component lines in PurchaseOrderLineRetList.
    ''' </summary>
    Public Interface IPurchaseOrderLineGroupRet
        Inherits IQBBase

        ReadOnly Property DataExtRetList As IDataExtRetList
        ReadOnly Property Desc As IQBStringType
        ReadOnly Property ItemGroupRef As IQBBaseRef
        ReadOnly Property PurchaseOrderLineRetList As IPurchaseOrderLineRetList
        ReadOnly Property Quantity As IQBQuanType
        ReadOnly Property TotalAmount As IQBAmountType
        ReadOnly Property TxnLineID As IQBIDType
    End Interface

    Public Interface IPurchaseOrderLineRet
        Inherits IQBBase

        ReadOnly Property Amount As IQBAmountType
        ReadOnly Property ClassRef As IQBBaseRef
        ReadOnly Property DataExtRetList As IDataExtRetList
        ReadOnly Property Desc As IQBStringType
        ReadOnly Property IsManuallyClosed As IQBBoolType
        ReadOnly Property ItemRef As IQBBaseRef
        ReadOnly Property ManufacturerPartNumber As IQBStringType
        ReadOnly Property Other1 As IQBStringType
        ReadOnly Property Other2 As IQBStringType
        ReadOnly Property OverrideUOMSetRef As IQBBaseRef
        ReadOnly Property Quantity As IQBQuanType
        ''' <summary>
        ''' Rate is a plain IQBPriceType here, not an OR choice as on invoice lines.
        ''' </summary>
        ReadOnly Property Rate As IQBPriceType
        ''' <summary>
        ''' ReceivedQuantity and IsManuallyClosed are the per-line receiving state; the order-level
        ''' IsFullyReceived and IsManuallyClosed sit on IPurchaseOrderRet.
        ''' </summary>
        ReadOnly Property ReceivedQuantity As IQBQuanType
        ReadOnly Property TxnLineID As IQBIDType
        ReadOnly Property UnitOfMeasure As IQBStringType
    End Interface

    Public Interface IPurchaseOrderLineRetList
        Inherits IQBBase

        ReadOnly Property Count As Integer
        Function GetAt(index As Integer) As IPurchaseOrderLineRet
    End Interface

    Public Interface IPurchaseOrderQuery
        Inherits IQBBase

        ReadOnly Property IncludeLineItems As IQBBoolType
        ReadOnly Property IncludeLinkedTxns As IQBBoolType
        ReadOnly Property iterator As IQBENiteratorType
        ReadOnly Property iteratorID As IQBStringType
        ''' <summary>
        ''' Filtering runs through the shared IORTxnQuery rather than an order-specific filter,
        ''' unlike IInvoiceQuery.
        ''' </summary>
        ReadOnly Property ORTxnQuery As IORTxnQuery
        ReadOnly Property OwnerIDList As IStringList
    End Interface

    Public Interface IPurchaseOrderRet
        Inherits IQBBase

        ReadOnly Property ClassRef As IQBBaseRef
        ReadOnly Property DataExtRetList As IDataExtRetList
        ReadOnly Property DueDate As IQBDateType
        ReadOnly Property EditSequence As IQBIDType
        ReadOnly Property ExpectedDate As IQBDateType
        ReadOnly Property FOB As IQBStringType
        ReadOnly Property IsFullyReceived As IQBBoolType
        ReadOnly Property IsManuallyClosed As IQBBoolType
        ReadOnly Property Memo As IQBStringType
        ReadOnly Property ORPurchaseOrderLineRetList As IORPurchaseOrderLineRetList
        ReadOnly Property RefNumber As IQBStringType
        ReadOnly Property SalesTaxCodeRef As IQBBaseRef
        ReadOnly Property ShipAddress As IAddress
        ReadOnly Property ShipMethodRef As IQBBaseRef
        ReadOnly Property TermsRef As IQBBaseRef
        ReadOnly Property TimeCreated As IQBDateTimeType
        ReadOnly Property TimeModified As IQBDateTimeType
        ReadOnly Property TotalAmount As IQBAmountType
        ReadOnly Property TxnDate As IQBDateType
        ReadOnly Property TxnID As IQBIDType
        ReadOnly Property TxnNumber As IQBIntType
        ''' <summary>
        ''' The order carries a ShipAddress and a VendorAddress, both IAddress, and no bill address.
        ''' </summary>
        ReadOnly Property VendorAddress As IAddress
        ReadOnly Property VendorMsg As IQBStringType
        ReadOnly Property VendorRef As IQBBaseRef
    End Interface

    Public Interface IPurchaseOrderRetList
        Inherits IQBBase

        ReadOnly Property Count As Integer
        Function GetAt(index As Integer) As IPurchaseOrderRet
    End Interface
End Namespace
