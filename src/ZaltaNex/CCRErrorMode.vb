' Switches the process error mode to SEM_FAILCRITICALERRORS, so Windows returns critical errors to
' the caller instead of showing a dialog, then returns the mode as read back.
Imports System.Runtime.InteropServices

Namespace ZaltaNex
Public Class CCRErrorMode

    <Flags> _
Public Enum ErrorModes As UInteger
        [SYSTEM_DEFAULT] = &H0
        [SEM_FAILCRITICALERRORS] = &H1
        [SEM_NOALIGNMENTFAULTEXCEPT] = &H4
        [SEM_NOGPFAULTERRORBOX] = &H2
        [SEM_NOOPENFILEERRORBOX] = &H8000
    End Enum

    Private Declare Function [SetErrorMode] Lib "kernel32.dll" (ByVal uMode As ErrorModes) As ErrorModes

    Private Declare Function [GetErrorMode] Lib "kernel32.dll" () As ErrorModes

    Public Shared Function SetError() As ErrorModes
        ' SetErrorMode replaces the whole mode, so any flags set earlier are dropped; its return
        ' value is ignored here.
        SetErrorMode(ErrorModes.SEM_FAILCRITICALERRORS)
        Return GetErrorMode()
    End Function

End Class
End Namespace
