Option Explicit On
Option Strict Off

Imports System


Namespace Interop.QBFC16

    ''' <summary>
    ''' Declares the shapes for querying price levels and reading their prices. IPriceLevelQuery
    ''' narrows by FullNameList, ListIDList or IPriceLevelFilter through IORPriceLevelQuery, and
    ''' results come back as IPriceLevelRetList. Each IPriceLevelRet carries PriceLevelType beside
    ''' IORPriceLevelRet, which exposes a fixed percentage and a per-item path. Per-item prices are
    ''' reached through PriceLevelPerItemRetCurrency, its PriceLevelPerItemRetList, and each entry's
    ''' ORORCustomPrice.CustomPrice paired with that entry's ItemRef.
    ''' </summary>
    Public Interface IORORCustomPrice
        Inherits IQBBase

        ReadOnly Property CustomPrice As IQBPriceType
    End Interface

    Public Interface IORPriceLevelQuery
        Inherits IQBBase

        ReadOnly Property FullNameList As IStringList
        ReadOnly Property ListIDList As IStringList
        ReadOnly Property PriceLevelFilter As IPriceLevelFilter
    End Interface

    Public Interface IORPriceLevelRet
        Inherits IQBBase

        ReadOnly Property PriceLevelFixedPercentage As IQBPercentType
        ReadOnly Property PriceLevelPerItemRetCurrency As IPriceLevelPerItemRetCurrency
    End Interface

    ''' <summary>
    ''' Same members as IInventorySiteFilter: active status, modified-date bounds and a name filter.
    ''' </summary>
    Public Interface IPriceLevelFilter
        Inherits IQBBase

        ReadOnly Property ActiveStatus As IQBENActiveStatusType
        ReadOnly Property FromModifiedDate As IQBDateTimeType
        ReadOnly Property ORNameFilter As IORNameFilter
        ReadOnly Property ToModifiedDate As IQBDateTimeType
    End Interface

    Public Interface IPriceLevelPerItemRet
        Inherits IQBBase

        ReadOnly Property ItemRef As IQBBaseRef
        ReadOnly Property ORORCustomPrice As IORORCustomPrice
    End Interface

    Public Interface IPriceLevelPerItemRetCurrency
        Inherits IQBBase

        ReadOnly Property PriceLevelPerItemRetList As IPriceLevelPerItemRetList
    End Interface

    Public Interface IPriceLevelPerItemRetList
        Inherits IQBBase

        ReadOnly Property Count As Integer
        Function GetAt(index As Integer) As IPriceLevelPerItemRet
    End Interface

    Public Interface IPriceLevelQuery
        Inherits IQBBase

        ReadOnly Property ORPriceLevelQuery As IORPriceLevelQuery
    End Interface

    Public Interface IPriceLevelRet
        Inherits IQBBase

        ReadOnly Property EditSequence As IQBIDType
        ReadOnly Property IsActive As IQBBoolType
        ReadOnly Property ListID As IQBIDType
        ReadOnly Property Name As IQBStringType
        ReadOnly Property ORPriceLevelRet As IORPriceLevelRet
        ReadOnly Property PriceLevelType As IQBENPriceLevelTypeType
        ReadOnly Property TimeCreated As IQBDateTimeType
        ReadOnly Property TimeModified As IQBDateTimeType
    End Interface

    Public Interface IPriceLevelRetList
        Inherits IQBBase

        ReadOnly Property Count As Integer
        Function GetAt(index As Integer) As IPriceLevelRet
    End Interface
End Namespace
