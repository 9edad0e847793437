' Connection kinds coded 0 to 4, with ctUnknown as 0, so an unset value reads as unknown; the
' codes must stay as they are.
Option Explicit On
Option Strict Off

Imports System
Imports System.Runtime.InteropServices


Namespace Interop.QBFC16
<System.Runtime.InteropServices.TypeIdentifier("1d05360b-2536-4277-83fd-bdf639e20f9e", "Interop.QBFC16.ENConnectionType")>  _
Public Enum ENConnectionType
	ctUnknown = 0
	ctLocalQBD = 1
	ctRemoteQBD = 2
	ctLocalQBDLaunchUI = 3
	ctRemoteQBOE = 4
End Enum
End Namespace
