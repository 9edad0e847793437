' Twelve item kinds coded 0 to 11, plus orirNA = -1 (&HFFFFFFFF). ItemService is 0 here but
' ldtItemService is 20, so a code never carries between the two enums.
Option Explicit On
Option Strict Off

Imports System
Imports System.Runtime.InteropServices


Namespace Interop.QBFC16
<System.Runtime.InteropServices.TypeIdentifier("1d05360b-2536-4277-83fd-bdf639e20f9e", "Interop.QBFC16.ENORItemRet")>  _
Public Enum ENORItemRet
	orirItemServiceRet = 0
	orirItemNonInventoryRet = 1
	orirItemOtherChargeRet = 2
	orirItemInventoryRet = 3
	orirItemInventoryAssemblyRet = 4
	orirItemFixedAssetRet = 5
	orirItemSubtotalRet = 6
	orirItemDiscountRet = 7
	orirItemPaymentRet = 8
	orirItemSalesTaxRet = 9
	orirItemSalesTaxGroupRet = 10
	orirItemGroupRet = 11
	orirNA = &HFFFFFFFF
End Enum
End Namespace
