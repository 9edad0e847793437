Option Explicit On
Option Strict Off

Imports System


Namespace Interop.QBFC16

    ''' <summary>
    ''' One item of an item query. ortype names the kind, and only the property of that kind is set.
    ''' Read by PopulateRALRIRENItemData.
    ''' </summary>
    Partial Public Interface IORItemRet
        ''' <summary>
        ''' Gives the item query result its content: IORItemRet carries one property per item kind
        ''' plus ortype, and IORItemRetList gives indexed access to those results. All twelve
        ''' per-kind interfaces inherit IItemRetFields and add nothing, so once ortype has picked
        ''' the property, code reads any kind through the one field set. Component lines come
        ''' through ItemLineRetList, each IItemLineRet pairing an item reference with a quantity.
        ''' Because a field the kind lacks is Nothing, each field read needs a Nothing check before
        ''' its value is used.
        ''' </summary>
        ReadOnly Property ItemDiscountRet As IItemDiscountRet
        ReadOnly Property ItemFixedAssetRet As IItemFixedAssetRet
        ReadOnly Property ItemGroupRet As IItemGroupRet
        ReadOnly Property ItemInventoryAssemblyRet As IItemInventoryAssemblyRet
        ReadOnly Property ItemInventoryRet As IItemInventoryRet
        ReadOnly Property ItemNonInventoryRet As IItemNonInventoryRet
        ReadOnly Property ItemOtherChargeRet As IItemOtherChargeRet
        ReadOnly Property ItemPaymentRet As IItemPaymentRet
        ReadOnly Property ItemSalesTaxGroupRet As IItemSalesTaxGroupRet
        ReadOnly Property ItemSalesTaxRet As IItemSalesTaxRet
        ReadOnly Property ItemServiceRet As IItemServiceRet
        ReadOnly Property ItemSubtotalRet As IItemSubtotalRet
        ReadOnly Property ortype As ENORItemRet
    End Interface

    Partial Public Interface IORItemRetList
        ''' <summary>
        ''' A caller walks results by index up to Count and reads each entry through its ortype.
        ''' </summary>
        ReadOnly Property Count As Integer
        Function GetAt(index As Integer) As IORItemRet
    End Interface

    ''' <summary>
    ''' The fields PopulateRALRIRENItemData reads from every item kind. A field the kind does not
    ''' carry is Nothing.
    ''' </summary>
    Public Interface IItemRetFields
        Inherits IQBBase

        ''' <summary>
        ''' Cost and price fields come as IQBPriceType objects and the three quantity fields as
        ''' IQBQuanType, so they are read through different value types.
        ''' </summary>
        ReadOnly Property AverageCost As IQBPriceType
        ReadOnly Property DataExtRetList As IDataExtRetList
        ReadOnly Property EditSequence As IQBIDType
        ReadOnly Property FullName As IQBStringType
        ReadOnly Property IsActive As IQBBoolType
        ''' <summary>
        ''' Component lines appear here; for a kind without components this is Nothing under the
        ''' rule above.
        ''' </summary>
        ReadOnly Property ItemLineRetList As IItemLineRetList
        ReadOnly Property ListID As IQBIDType
        ReadOnly Property ManufacturerPartNumber As IQBStringType
        ReadOnly Property Name As IQBStringType
        ReadOnly Property ParentRef As IQBBaseRef
        ReadOnly Property PrefVendorRef As IQBBaseRef
        ReadOnly Property PurchaseCost As IQBPriceType
        ReadOnly Property PurchaseDesc As IQBStringType
        ReadOnly Property QuantityOnHand As IQBQuanType
        ReadOnly Property QuantityOnPurchaseOrders As IQBQuanType
        ReadOnly Property QuantityOnSalesOrders As IQBQuanType
        ReadOnly Property SalesDesc As IQBStringType
        ReadOnly Property SalesPrice As IQBPriceType
        ReadOnly Property SalesTaxCodeRef As IQBBaseRef
        ReadOnly Property TimeCreated As IQBDateTimeType
        ReadOnly Property TimeModified As IQBDateTimeType
        ReadOnly Property UnitOfMeasureSetRef As IQBBaseRef
    End Interface

    ''' <summary>
    ''' Each of these twelve interfaces only inherits IItemRetFields, so the object read from
    ''' IORItemRet passes to code typed as IItemRetFields without a cast.
    ''' </summary>
    Public Interface IItemDiscountRet
        Inherits IItemRetFields
    End Interface

    Public Interface IItemFixedAssetRet
        Inherits IItemRetFields
    End Interface

    Public Interface IItemGroupRet
        Inherits IItemRetFields
    End Interface

    Public Interface IItemInventoryAssemblyRet
        Inherits IItemRetFields
    End Interface

    Public Interface IItemInventoryRet
        Inherits IItemRetFields
    End Interface

    Public Interface IItemNonInventoryRet
        Inherits IItemRetFields
    End Interface

    Public Interface IItemOtherChargeRet
        Inherits IItemRetFields
    End Interface

    Public Interface IItemPaymentRet
        Inherits IItemRetFields
    End Interface

    Public Interface IItemSalesTaxGroupRet
        Inherits IItemRetFields
    End Interface

    Public Interface IItemSalesTaxRet
        Inherits IItemRetFields
    End Interface

    Public Interface IItemServiceRet
        Inherits IItemRetFields
    End Interface

    Public Interface IItemSubtotalRet
        Inherits IItemRetFields
    End Interface

    ''' <summary>
    ''' A component line of a group or assembly item.
    ''' </summary>
    Public Interface IItemLineRet
        Inherits IQBBase

        ReadOnly Property ItemRef As IQBBaseRef
        ReadOnly Property Quantity As IQBQuanType
    End Interface

    Public Interface IItemLineRetList
        Inherits IQBBase

        ReadOnly Property Count As Integer
        ''' <summary>
        ''' Count bounds the index a caller passes to GetAt for one component line.
        ''' </summary>
        Function GetAt(index As Integer) As IItemLineRet
    End Interface
End Namespace
