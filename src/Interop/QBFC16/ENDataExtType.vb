' No values are written, so members take 0 to 7 in order of declaration; moving or inserting a
' member shifts every later code.
Option Explicit On
Option Strict Off

Imports System
Imports System.Runtime.InteropServices


Namespace Interop.QBFC16
<System.Runtime.InteropServices.TypeIdentifier("1d05360b-2536-4277-83fd-bdf639e20f9e", "Interop.QBFC16.ENDataExtType")>  _
Public Enum ENDataExtType
	detAMTTYPE
	detDATETIMETYPE
	detINTTYPE
	detPERCENTTYPE
	detPRICETYPE
	detQUANTYPE
	detSTR1024TYPE
	detSTR255TYPE
End Enum
End Namespace
