' A sales-receipt entry is a line (0) or a line group (1); orsrlrNA, written &HFFFFFFFF, is the
' Integer -1.
Option Explicit On
Option Strict Off

Imports System
Imports System.Runtime.InteropServices


Namespace Interop.QBFC16
<System.Runtime.InteropServices.TypeIdentifier("1d05360b-2536-4277-83fd-bdf639e20f9e", "Interop.QBFC16.ENORSalesReceiptLineRet")>  _
Public Enum ENORSalesReceiptLineRet
	orsrlrSalesReceiptLineRet = 0
	orsrlrSalesReceiptLineGroupRet = 1
	orsrlrNA = &HFFFFFFFF
End Enum
End Namespace
