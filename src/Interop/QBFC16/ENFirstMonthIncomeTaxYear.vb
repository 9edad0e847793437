' Same 0-based month codes as ENFirstMonthFiscalYear but a distinct type; March, month 3, is
' fmityMarch = 2, and the values must match the COM type.
Option Explicit On
Option Strict Off

Imports System
Imports System.Runtime.InteropServices


Namespace Interop.QBFC16
<System.Runtime.InteropServices.TypeIdentifier("1d05360b-2536-4277-83fd-bdf639e20f9e", "Interop.QBFC16.ENFirstMonthIncomeTaxYear")>  _
Public Enum ENFirstMonthIncomeTaxYear
	fmityJanuary = 0
	fmityFebruary = 1
	fmityMarch = 2
	fmityApril = 3
	fmityMay = 4
	fmityJune = 5
	fmityJuly = 6
	fmityAugust = 7
	fmitySeptember = 8
	fmityOctober = 9
	fmityNovember = 10
	fmityDecember = 11
End Enum
End Namespace
