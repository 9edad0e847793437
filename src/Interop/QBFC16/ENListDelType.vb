' Codes 0 to 37 for 38 list kinds, in alphabetical order of member name from ldtAccount to
' ldtWorkersCompCode. Each value is written out and must match the COM type that the
' TypeIdentifier names, so adding a kind in its alphabetical place would renumber every member
' after it.
Option Explicit On
Option Strict Off

Imports System
Imports System.Runtime.InteropServices


Namespace Interop.QBFC16
<System.Runtime.InteropServices.TypeIdentifier("1d05360b-2536-4277-83fd-bdf639e20f9e", "Interop.QBFC16.ENListDelType")>  _
Public Enum ENListDelType
	ldtAccount = 0
	ldtBillingRate = 1
	ldtClass = 2
	ldtCurrency = 3
	ldtCustomer = 4
	ldtCustomerMsg = 5
	ldtCustomerType = 6
	ldtDateDrivenTerms = 7
	ldtEmployee = 8
	ldtInventorySite = 9
	ldtItemDiscount = 10
	ldtItemFixedAsset = 11
	ldtItemGroup = 12
	ldtItemInventory = 13
	ldtItemInventoryAssembly = 14
	ldtItemNonInventory = 15
	ldtItemOtherCharge = 16
	ldtItemPayment = 17
	ldtItemSalesTax = 18
	ldtItemSalesTaxGroup = 19
	ldtItemService = 20
	ldtItemSubtotal = 21
	ldtJobType = 22
	ldtOtherName = 23
	ldtPaymentMethod = 24
	ldtPayrollItemNonWage = 25
	ldtPayrollItemWage = 26
	ldtPriceLevel = 27
	ldtSalesRep = 28
	ldtSalesTaxCode = 29
	ldtShipMethod = 30
	ldtStandardTerms = 31
	ldtToDo = 32
	ldtUnitOfMeasureSet = 33
	ldtVehicle = 34
	ldtVendor = 35
	ldtVendorType = 36
	ldtWorkersCompCode = 37
End Enum
End Namespace
