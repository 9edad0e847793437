Option Explicit On
Option Strict Off

Imports System


Namespace Interop.QBFC16

    ''' <summary>
    ''' A credit memo to be added is built by setting each header holder, then appending lines to
    ''' ORCreditMemoLineAddList. Each appended entry is filled through exactly one of its branches.
    ''' Compared with ICreditMemoRet, this shape has no IDs, totals or EditSequence, which appear
    ''' only on the returned record.
    ''' </summary>
    Public Interface ICreditMemoAdd
        Inherits IQBBase

        ReadOnly Property BillAddress As IAddress
        ReadOnly Property CustomerRef As IQBBaseRef
        ReadOnly Property DueDate As IQBDateType
        ReadOnly Property FOB As IQBStringType
        ReadOnly Property IsPending As IQBBoolType
        ReadOnly Property Memo As IQBStringType
        ''' <summary>
        ''' The line list exposes only Append, so lines are added in order and cannot be inspected
        ''' or removed through it.
        ''' </summary>
        ReadOnly Property ORCreditMemoLineAddList As IORCreditMemoLineAddList
        ReadOnly Property RefNumber As IQBStringType
        ReadOnly Property ShipAddress As IAddress
        ReadOnly Property ShipDate As IQBDateType
        ReadOnly Property TermsRef As IQBBaseRef
        ReadOnly Property TxnDate As IQBDateType
    End Interface

    ''' <summary>
    ''' One ordinary line of an added credit memo. Its price goes through ORRatePriceLevel, which
    ''' offers only Rate. IEstimateLineAdd uses IORRate instead, which also allows RatePercent.
    ''' </summary>
    Public Interface ICreditMemoLineAdd
        Inherits IQBBase

        ''' <summary>
        ''' Custom fields for the line go here. Each Append returns an IDataExt whose name, value
        ''' and owner holders are then set.
        ''' </summary>
        ReadOnly Property DataExtList As IDataExtList
        ReadOnly Property Desc As IQBStringType
        ReadOnly Property InventorySiteRef As IQBBaseRef
        ReadOnly Property ItemRef As IQBBaseRef
        ReadOnly Property ORRatePriceLevel As IORRatePriceLevel
        ReadOnly Property Other1 As IQBStringType
        ReadOnly Property Other2 As IQBStringType
        ''' <summary>
        ''' IQBQuanType is the only holder with SetEmpty, besides SetValue and SetAsString, so a
        ''' quantity can be cleared as well as given a number.
        ''' </summary>
        ReadOnly Property Quantity As IQBQuanType
        ReadOnly Property SalesTaxCodeRef As IQBBaseRef
        ReadOnly Property UnitOfMeasure As IQBStringType
    End Interface

    ''' <summary>
    ''' A group line references an item group through ItemGroupRef, not ItemRef, and has no rate or
    ''' sales tax code. Only quantity, description, site, unit and custom fields can be set on it.
    ''' </summary>
    Public Interface ICreditMemoLineGroupAdd
        Inherits IQBBase

        ReadOnly Property DataExtList As IDataExtList
        ReadOnly Property Desc As IQBStringType
        ReadOnly Property InventorySiteRef As IQBBaseRef
        ReadOnly Property ItemGroupRef As IQBBaseRef
        ReadOnly Property Quantity As IQBQuanType
        ReadOnly Property UnitOfMeasure As IQBStringType
    End Interface

    ''' <summary>
    ''' A returned group has its own CreditMemoLineRetList of member lines. Reading a group
    ''' therefore means a second Count/GetAt loop inside the outer loop over
    ''' ORCreditMemoLineRetList. TotalAmount is read as a Double through IQBAmountType.GetValue.
    ''' </summary>
    Public Interface ICreditMemoLineGroupRet
        Inherits IQBBase

        ReadOnly Property CreditMemoLineRetList As ICreditMemoLineRetList
        ReadOnly Property DataExtRetList As IDataExtRetList
        ReadOnly Property Desc As IQBStringType
        ReadOnly Property IsPrintItemsInGroup As IQBBoolType
        ReadOnly Property ItemGroupRef As IQBBaseRef
        ReadOnly Property Other1 As IQBStringType
        ReadOnly Property Other2 As IQBStringType
        ReadOnly Property Quantity As IQBQuanType
        ReadOnly Property TotalAmount As IQBAmountType
        ReadOnly Property TxnLineID As IQBIDType
    End Interface

    ''' <summary>
    ''' A returned ordinary line adds TxnLineID, Amount and OverrideUOMSetRef to what was sent. Its
    ''' price comes back through IORRate, where either Rate or RatePercent is read.
    ''' </summary>
    Public Interface ICreditMemoLineRet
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
    ''' Walked with Count and GetAt; this is the inner list inside a returned line group.
    ''' </summary>
    Public Interface ICreditMemoLineRetList
        Inherits IQBBase

        ReadOnly Property Count As Integer
        Function GetAt(index As Integer) As ICreditMemoLineRet
    End Interface

    ''' <summary>
    ''' ORTxnQuery chooses between a list of transaction IDs and a TxnFilter. The iterator holder
    ''' takes an ENiterator value, while iteratorID is a string. IncludeLineItems and
    ''' IncludeLinkedTxns are boolean holders set on the request.
    ''' </summary>
    Public Interface ICreditMemoQuery
        Inherits IQBBase

        ReadOnly Property IncludeLineItems As IQBBoolType
        ReadOnly Property IncludeLinkedTxns As IQBBoolType
        ReadOnly Property iterator As IQBENiteratorType
        ReadOnly Property iteratorID As IQBStringType
        ReadOnly Property ORTxnQuery As IORTxnQuery
        ReadOnly Property OwnerIDList As IStringList
    End Interface

    ''' <summary>
    ''' EditSequence and TxnID come back only on this returned shape. CreditRemaining, SalesTaxTotal
    ''' and Subtotal are separate amount holders, each read as a Double through GetValue.
    ''' </summary>
    Public Interface ICreditMemoRet
        Inherits IQBBase

        ReadOnly Property BillAddress As IAddress
        ReadOnly Property CreditRemaining As IQBAmountType
        ReadOnly Property CustomerMsgRef As IQBBaseRef
        ReadOnly Property CustomerRef As IQBBaseRef
        ReadOnly Property DataExtRetList As IDataExtRetList
        ReadOnly Property EditSequence As IQBIDType
        ReadOnly Property FOB As IQBStringType
        ReadOnly Property IsPending As IQBBoolType
        ReadOnly Property LinkedTxnList As ILinkedTxnList
        ReadOnly Property Memo As IQBStringType
        ''' <summary>
        ''' A mixed list of ordinary and group lines. Each entry's ortype says which of its two
        ''' properties holds the line.
        ''' </summary>
        ReadOnly Property ORCreditMemoLineRetList As IORCreditMemoLineRetList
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

    ''' <summary>
    ''' Count and GetAt walk the returned credit memos, one ICreditMemoRet each.
    ''' </summary>
    Public Interface ICreditMemoRetList
        Inherits IQBBase

        ReadOnly Property Count As Integer
        Function GetAt(index As Integer) As ICreditMemoRet
    End Interface

    ''' <summary>
    ''' Exposes both branches. After an Append, code sets fields under CreditMemoLineAdd for an item
    ''' line or under CreditMemoLineGroupAdd for a group line.
    ''' </summary>
    Public Interface IORCreditMemoLineAdd
        Inherits IQBBase

        ReadOnly Property CreditMemoLineAdd As ICreditMemoLineAdd
        ReadOnly Property CreditMemoLineGroupAdd As ICreditMemoLineGroupAdd
    End Interface

    Public Interface IORCreditMemoLineAddList
        Inherits IQBBase

        Function Append() As IORCreditMemoLineAdd
    End Interface

    ''' <summary>
    ''' Compare ortype with the ENORCreditMemoLineRet members before choosing between
    ''' CreditMemoLineRet and CreditMemoLineGroupRet, since the interface itself does not say which
    ''' branch is filled.
    ''' </summary>
    Public Interface IORCreditMemoLineRet
        Inherits IQBBase

        ReadOnly Property CreditMemoLineGroupRet As ICreditMemoLineGroupRet
        ReadOnly Property CreditMemoLineRet As ICreditMemoLineRet
        ReadOnly Property ortype As ENORCreditMemoLineRet
    End Interface

    ''' <summary>
    ''' Count and GetAt give the top-level lines; group members sit one level deeper in each group's
    ''' own list.
    ''' </summary>
    Public Interface IORCreditMemoLineRetList
        Inherits IQBBase

        ReadOnly Property Count As Integer
        Function GetAt(index As Integer) As IORCreditMemoLineRet
    End Interface
End Namespace
