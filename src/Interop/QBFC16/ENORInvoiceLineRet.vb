' An invoice entry is a line (0) or a line group (1); the third member is named orilr1NA and
' equals -1.
Option Explicit On
Option Strict Off

Imports System
Imports System.Runtime.InteropServices


Namespace Interop.QBFC16
<System.Runtime.InteropServices.TypeIdentifier("1d05360b-2536-4277-83fd-bdf639e20f9e", "Interop.QBFC16.ENORInvoiceLineRet")>  _
Public Enum ENORInvoiceLineRet
	orilrInvoiceLineRet = 0
	orilrInvoiceLineGroupRet = 1
	orilr1NA = &HFFFFFFFF
End Enum
End Namespace
