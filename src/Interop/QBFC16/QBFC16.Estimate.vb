Option Explicit On
Option Strict Off

Imports System


Namespace Interop.QBFC16

    ''' <summary>
    ''' An estimate to be added differs from ICreditMemoAdd: there is no IsPending and no ShipDate.
    ''' Lines are appended to OREstimateLineAddList in the same way, one branch per entry.
    ''' </summary>
    Public Interface IEstimateAdd
        Inherits IQBBase

        ReadOnly Property BillAddress As IAddress
        ReadOnly Property CustomerRef As IQBBaseRef
        ReadOnly Property DueDate As IQBDateType
        ReadOnly Property FOB As IQBStringType
        ReadOnly Property Memo As IQBStringType
        ReadOnly Property OREstimateLineAddList As IOREstimateLineAddList
        ReadOnly Property RefNumber As IQBStringType
        ReadOnly Property ShipAddress As IAddress
        ReadOnly Property TermsRef As IQBBaseRef
        ReadOnly Property TxnDate As IQBDateType
    End Interface

    ''' <summary>
    ''' Unlike ICreditMemoLineAdd, the price goes through IORRate, so either Rate or RatePercent can
    ''' be set on an estimate line.
    ''' </summary>
    Public Interface IEstimateLineAdd
        Inherits IQBBase

        ReadOnly Property DataExtList As IDataExtList
        ReadOnly Property Desc As IQBStringType
        ReadOnly Property InventorySiteRef As IQBBaseRef
        ReadOnly Property ItemRef As IQBBaseRef
        ReadOnly Property ORRate As IORRate
        ReadOnly Property Other1 As IQBStringType
        ReadOnly Property Other2 As IQBStringType
        ReadOnly Property Quantity As IQBQuanType
        ReadOnly Property SalesTaxCodeRef As IQBBaseRef
        ReadOnly Property UnitOfMeasure As IQBStringType
    End Interface

    ''' <summary>
    ''' A group line selects an item group by ItemGroupRef and carries no rate or sales tax code.
    ''' </summary>
    Public Interface IEstimateLineGroupAdd
        Inherits IQBBase

        ReadOnly Property DataExtList As IDataExtList
        ReadOnly Property Desc As IQBStringType
        ReadOnly Property InventorySiteRef As IQBBaseRef
        ReadOnly Property ItemGroupRef As IQBBaseRef
        ReadOnly Property Quantity As IQBQuanType
        ReadOnly Property UnitOfMeasure As IQBStringType
    End Interface

    ''' <summary>
    ''' A returned group holds its member lines in EstimateLineRetList, which needs its own
    ''' Count/GetAt loop inside the walk over OREstimateLineRetList.
    ''' </summary>
    Public Interface IEstimateLineGroupRet
        Inherits IQBBase

        ReadOnly Property DataExtRetList As IDataExtRetList
        ReadOnly Property Desc As IQBStringType
        ReadOnly Property EstimateLineRetList As IEstimateLineRetList
        ReadOnly Property IsPrintItemsInGroup As IQBBoolType
        ReadOnly Property ItemGroupRef As IQBBaseRef
        ReadOnly Property Other1 As IQBStringType
        ReadOnly Property Other2 As IQBStringType
        ReadOnly Property Quantity As IQBQuanType
        ReadOnly Property TotalAmount As IQBAmountType
        ReadOnly Property TxnLineID As IQBIDType
    End Interface

    ''' <summary>
    ''' Returned ordinary lines add TxnLineID, Amount and OverrideUOMSetRef. The rate comes back
    ''' through IORRate, the same shape used when adding.
    ''' </summary>
    Public Interface IEstimateLineRet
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
    ''' Count and GetAt walk the members of one returned line group.
    ''' </summary>
    Public Interface IEstimateLineRetList
        Inherits IQBBase

        ReadOnly Property Count As Integer
        Function GetAt(index As Integer) As IEstimateLineRet
    End Interface

    ''' <summary>
    ''' Has the same members as ICreditMemoQuery: line-item and linked-transaction flags, iterator
    ''' holders, ORTxnQuery and an owner-ID list.
    ''' </summary>
    Public Interface IEstimateQuery
        Inherits IQBBase

        ReadOnly Property IncludeLineItems As IQBBoolType
        ReadOnly Property IncludeLinkedTxns As IQBBoolType
        ReadOnly Property iterator As IQBENiteratorType
        ReadOnly Property iteratorID As IQBStringType
        ReadOnly Property ORTxnQuery As IORTxnQuery
        ReadOnly Property OwnerIDList As IStringList
    End Interface

    ''' <summary>
    ''' Compared with ICreditMemoRet, the returned estimate has DueDate but no CreditRemaining,
    ''' IsPending, ShipDate or ShipMethodRef. Code shared between the two must not assume the same
    ''' fields.
    ''' </summary>
    Public Interface IEstimateRet
        Inherits IQBBase

        ReadOnly Property BillAddress As IAddress
        ReadOnly Property CustomerMsgRef As IQBBaseRef
        ReadOnly Property CustomerRef As IQBBaseRef
        ReadOnly Property DataExtRetList As IDataExtRetList
        ReadOnly Property DueDate As IQBDateType
        ReadOnly Property EditSequence As IQBIDType
        ReadOnly Property FOB As IQBStringType
        ReadOnly Property LinkedTxnList As ILinkedTxnList
        ReadOnly Property Memo As IQBStringType
        ''' <summary>
        ''' Mixed ordinary and group lines; each entry's ortype tells which branch holds it.
        ''' </summary>
        ReadOnly Property OREstimateLineRetList As IOREstimateLineRetList
        ReadOnly Property PONumber As IQBStringType
        ReadOnly Property RefNumber As IQBStringType
        ReadOnly Property SalesRepRef As IQBBaseRef
        ReadOnly Property SalesTaxTotal As IQBAmountType
        ReadOnly Property ShipAddress As IAddress
        ReadOnly Property Subtotal As IQBAmountType
        ReadOnly Property TermsRef As IQBBaseRef
        ReadOnly Property TimeCreated As IQBDateTimeType
        ReadOnly Property TimeModified As IQBDateTimeType
        ReadOnly Property TxnDate As IQBDateType
        ReadOnly Property TxnID As IQBIDType
        ReadOnly Property TxnNumber As IQBIntType
    End Interface

    ''' <summary>
    ''' Count and GetAt walk the returned estimates.
    ''' </summary>
    Public Interface IEstimateRetList
        Inherits IQBBase

        ReadOnly Property Count As Integer
        Function GetAt(index As Integer) As IEstimateRet
    End Interface

    ''' <summary>
    ''' After Append, fill either EstimateLineAdd or EstimateLineGroupAdd.
    ''' </summary>
    Public Interface IOREstimateLineAdd
        Inherits IQBBase

        ReadOnly Property EstimateLineAdd As IEstimateLineAdd
        ReadOnly Property EstimateLineGroupAdd As IEstimateLineGroupAdd
    End Interface

    Public Interface IOREstimateLineAddList
        Inherits IQBBase

        ''' <summary>
        ''' Append is the only member, so estimate lines are added in order and cannot be read back
        ''' through this list.
        ''' </summary>
        Function Append() As IOREstimateLineAdd
    End Interface

    ''' <summary>
    ''' Check ortype against the ENOREstimateLineRet members before reading EstimateLineRet or
    ''' EstimateLineGroupRet.
    ''' </summary>
    Public Interface IOREstimateLineRet
        Inherits IQBBase

        ReadOnly Property EstimateLineGroupRet As IEstimateLineGroupRet
        ReadOnly Property EstimateLineRet As IEstimateLineRet
        ReadOnly Property ortype As ENOREstimateLineRet
    End Interface

    Public Interface IOREstimateLineRetList
        Inherits IQBBase

        ReadOnly Property Count As Integer
        Function GetAt(index As Integer) As IOREstimateLineRet
    End Interface
End Namespace
