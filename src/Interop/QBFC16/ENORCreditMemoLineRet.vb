' Tells a single credit-memo line (0) from a line group (1); orcmlrNA is written &HFFFFFFFF, which
' VB reads as the Integer -1.
Option Explicit On
Option Strict Off

Imports System
Imports System.Runtime.InteropServices


Namespace Interop.QBFC16
<System.Runtime.InteropServices.TypeIdentifier("1d05360b-2536-4277-83fd-bdf639e20f9e", "Interop.QBFC16.ENORCreditMemoLineRet")>  _
Public Enum ENORCreditMemoLineRet
	orcmlrCreditMemoLineRet = 0
	orcmlrCreditMemoLineGroupRet = 1
	orcmlrNA = &HFFFFFFFF
End Enum
End Namespace
