' String match modes coded 0 to 2, for starts with, contains and ends with; the values must match
' the COM type.
Option Explicit On
Option Strict Off

Imports System
Imports System.Runtime.InteropServices


Namespace Interop.QBFC16
<System.Runtime.InteropServices.TypeIdentifier("1d05360b-2536-4277-83fd-bdf639e20f9e", "Interop.QBFC16.ENMatchCriterion")>  _
Public Enum ENMatchCriterion
	mcStartsWith = 0
	mcContains = 1
	mcEndsWith = 2
End Enum
End Namespace
