' Marks an estimate entry as a line (0) or a line group (1); orelrNA, written &HFFFFFFFF, is the
' Integer -1.
Option Explicit On
Option Strict Off

Imports System
Imports System.Runtime.InteropServices


Namespace Interop.QBFC16
<System.Runtime.InteropServices.TypeIdentifier("1d05360b-2536-4277-83fd-bdf639e20f9e", "Interop.QBFC16.ENOREstimateLineRet")>  _
Public Enum ENOREstimateLineRet
	orelrEstimateLineRet = 0
	orelrEstimateLineGroupRet = 1
	orelrNA = &HFFFFFFFF
End Enum
End Namespace
