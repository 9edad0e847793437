' Months coded 0 to 11, one less than DateTime.Month, so July (month 7) is fmfyJuly = 6; the
' TypeIdentifier ties these values to the COM type.
Option Explicit On
Option Strict Off

Imports System
Imports System.Runtime.InteropServices


Namespace Interop.QBFC16
<System.Runtime.InteropServices.TypeIdentifier("1d05360b-2536-4277-83fd-bdf639e20f9e", "Interop.QBFC16.ENFirstMonthFiscalYear")>  _
Public Enum ENFirstMonthFiscalYear
	fmfyJanuary = 0
	fmfyFebruary = 1
	fmfyMarch = 2
	fmfyApril = 3
	fmfyMay = 4
	fmfyJune = 5
	fmfyJuly = 6
	fmfyAugust = 7
	fmfySeptember = 8
	fmfyOctober = 9
	fmfyNovember = 10
	fmfyDecember = 11
End Enum
End Namespace
