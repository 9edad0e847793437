Option Explicit On
Option Strict Off

Imports System


Namespace Interop.QBFC16

    ''' <summary>
    ''' Declares the shapes for reading inventory sites and per-site item quantities, plus the
    ''' general item query. An inventory-site query runs from IInventorySiteQuery to
    ''' ORInventorySiteQuery, which offers a FullNameList, a ListIDList and an IInventorySiteFilter;
    ''' results arrive as IInventorySiteRetList. An item-sites query runs from IItemSitesQuery to
    ''' ORItemSitesQuery, which offers a FullNameList and IItemSitesFilter, whose ORItemSitesFilter
    ''' holds a name filter and an IItemSiteFilter leading through ISiteFilter and IORSiteFilter to
    ''' a ListIDList. Each IItemSitesRet names one site and, through ORItemAssemblyORInventory, an
    ''' inventory or assembly item, with the quantities on that same record.
    ''' </summary>
    Public Interface IInventorySiteFilter
        Inherits IQBBase

        ReadOnly Property ActiveStatus As IQBENActiveStatusType
        ReadOnly Property FromModifiedDate As IQBDateTimeType
        ReadOnly Property ORNameFilter As IORNameFilter
        ReadOnly Property ToModifiedDate As IQBDateTimeType
    End Interface

    Public Interface IInventorySiteQuery
        Inherits IQBBase

        ReadOnly Property ORInventorySiteQuery As IORInventorySiteQuery
    End Interface

    Public Interface IInventorySiteRet
        Inherits IQBBase

        ReadOnly Property Contact As IQBStringType
        ReadOnly Property EditSequence As IQBIDType
        ReadOnly Property Email As IQBStringType
        ReadOnly Property IsActive As IQBBoolType
        ReadOnly Property IsDefaultSite As IQBBoolType
        ReadOnly Property ListID As IQBIDType
        ReadOnly Property Name As IQBStringType
        ReadOnly Property Phone As IQBStringType
        ReadOnly Property SiteAddress As IAddress
        ReadOnly Property SiteDesc As IQBStringType
        ReadOnly Property TimeCreated As IQBDateTimeType
        ReadOnly Property TimeModified As IQBDateTimeType
    End Interface

    Public Interface IInventorySiteRetList
        Inherits IQBBase

        ReadOnly Property Count As Integer
        Function GetAt(index As Integer) As IInventorySiteRet
    End Interface

    Public Interface IItemQuery
        Inherits IQBBase

        ReadOnly Property iterator As IQBENiteratorType
        ReadOnly Property iteratorID As IQBStringType
        ''' <summary>
        ''' ORItemListQuery and ORListQuery are both IORListQuery, so either property reaches the
        ''' same kind of list-query object.
        ''' </summary>
        ReadOnly Property ORItemListQuery As IORListQuery
        ReadOnly Property ORListQuery As IORListQuery
        ReadOnly Property OwnerIDList As IStringList
    End Interface

    Public Interface IItemSiteFilter
        Inherits IQBBase

        ReadOnly Property SiteFilter As ISiteFilter
    End Interface

    Public Interface IItemSitesFilter
        Inherits IQBBase

        ''' <summary>
        ''' The modified-date bounds sit beside ORItemSitesFilter, so a date range is set in the
        ''' same filter object as the site or name choice.
        ''' </summary>
        ReadOnly Property FromModifiedDate As IQBDateTimeType
        ReadOnly Property ORItemSitesFilter As IORItemSitesFilter
        ReadOnly Property ToModifiedDate As IQBDateTimeType
    End Interface

    Public Interface IItemSitesQuery
        Inherits IQBBase

        ReadOnly Property iterator As IQBENiteratorType
        ReadOnly Property iteratorID As IQBStringType
        ReadOnly Property MaxReturned As IQBIntType
        ReadOnly Property ORItemSitesQuery As IORItemSitesQuery
    End Interface

    Public Interface IItemSitesRet
        Inherits IQBBase

        ReadOnly Property EditSequence As IQBIDType
        ReadOnly Property InventorySiteLocationRef As IQBBaseRef
        ReadOnly Property InventorySiteRef As IQBBaseRef
        ReadOnly Property ListID As IQBIDType
        ReadOnly Property ORItemAssemblyORInventory As IORItemAssemblyORInventory
        ''' <summary>
        ''' These quantities are held on the same record as one site reference and one item
        ''' reference, unlike the item-level quantities on IItemRetFields.
        ''' </summary>
        ReadOnly Property QuantityOnHand As IQBQuanType
        ReadOnly Property QuantityOnPendingTransfers As IQBQuanType
        ReadOnly Property QuantityOnPurchaseOrders As IQBQuanType
        ReadOnly Property QuantityOnSalesOrders As IQBQuanType
        ReadOnly Property QuantityToBeBuiltByPendingBuildTxns As IQBQuanType
        ReadOnly Property ReorderLevel As IQBQuanType
        ReadOnly Property TimeCreated As IQBDateTimeType
        ReadOnly Property TimeModified As IQBDateTimeType
    End Interface

    Public Interface IItemSitesRetList
        Inherits IQBBase

        ReadOnly Property Count As Integer
        Function GetAt(index As Integer) As IItemSitesRet
    End Interface

    Public Interface IORInventorySiteQuery
        Inherits IQBBase

        ReadOnly Property FullNameList As IStringList
        ReadOnly Property InventorySiteFilter As IInventorySiteFilter
        ReadOnly Property ListIDList As IStringList
    End Interface

    Public Interface IORItemAssemblyORInventory
        Inherits IQBBase

        ''' <summary>
        ''' Both properties are IQBBaseRef, so the reference shape is the same whichever kind of
        ''' item the record names.
        ''' </summary>
        ReadOnly Property ItemInventoryAssemblyRef As IQBBaseRef
        ReadOnly Property ItemInventoryRef As IQBBaseRef
    End Interface

    ''' <summary>
    ''' Only the base type is declared here; the item properties, ortype, Count and GetAt come from
    ''' the Partial declarations of the same names in this namespace.
    ''' </summary>
    Public Interface IORItemRet
        Inherits IQBBase

    End Interface

    Public Interface IORItemRetList
        Inherits IQBBase

    End Interface

    Public Interface IORItemSitesFilter
        Inherits IQBBase

        ReadOnly Property ItemSiteFilter As IItemSiteFilter
        ReadOnly Property NameFilter As INameFilter
    End Interface

    Public Interface IORItemSitesQuery
        Inherits IQBBase

        ReadOnly Property FullNameList As IStringList
        ReadOnly Property ItemSitesFilter As IItemSitesFilter
    End Interface

    Public Interface IORSiteFilter
        Inherits IQBBase

        ReadOnly Property ListIDList As IStringList
    End Interface

    ''' <summary>
    ''' ISiteFilter wraps IORSiteFilter, which offers only ListIDList, so sites in this chain are
    ''' chosen by list ID.
    ''' </summary>
    Public Interface ISiteFilter
        Inherits IQBBase

        ReadOnly Property ORSiteFilter As IORSiteFilter
    End Interface
End Namespace
