' A sales-order entry is a line (0) or a line group (1); orsolrNA, written &HFFFFFFFF, is the
' Integer -1.
Option Explicit On
Option Strict Off

Imports System
Imports System.Runtime.InteropServices


Namespace Interop.QBFC16
<System.Runtime.InteropServices.TypeIdentifier("1d05360b-2536-4277-83fd-bdf639e20f9e", "Interop.QBFC16.ENORSalesOrderLineRet")>  _
Public Enum ENORSalesOrderLineRet
	orsolrSalesOrderLineRet = 0
	orsolrSalesOrderLineGroupRet = 1
	orsolrNA = &HFFFFFFFF
End Enum
End Namespace
