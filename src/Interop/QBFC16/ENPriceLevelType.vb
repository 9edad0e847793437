Option Explicit On
Option Strict Off

Imports System


Namespace Interop.QBFC16
Public Enum ENPriceLevelType
	''' <summary>
	''' The code records 1 as PerItem and every other value as FixedPercentage.
	''' </summary>
	pltFixedPercentage = 0
	pltPerItem = 1
End Enum
End Namespace
