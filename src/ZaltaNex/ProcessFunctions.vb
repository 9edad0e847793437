Imports System.Runtime.InteropServices, Interop, System.Security.Principal
Imports System.ComponentModel
Namespace ZaltaNex
Module ProcessFunctions
#Region "Marshalling/pinvoke"
    ''' <summary>
    ''' Windows process access rights for OpenProcess. GetUsernameFromProcessID requests only
    ''' QueryInformation.
    ''' </summary>
    <System.Flags()> Public Enum ProcessAccessFlags As Integer
        All = &H1F0FFF
        Terminate = &H1
        CreateThread = &H2
        VirtualMemoryOperation = &H8
        VirtualMemoryRead = &H10
        VirtualMemoryWrite = &H20
        DuplicateHandle = &H40
        CreateProcess = &H80
        SetQuota = &H100
        SetInformation = &H200
        QueryInformation = &H400
        QueryLimitedInformation = &H1000
        Synchronize = &H100000
    End Enum
    ' Get a handle to an application.
    ' http://www.pinvoke.net/default.aspx/kernel32.openprocess
    <DllImport("kernel32.dll")>
    Public Function OpenProcess(ByVal processAccess As ProcessAccessFlags, ByVal bInheritHandle As Boolean, ByVal processId As Integer) As Integer
    End Function
    ' Get a handle to an access token. 
    ' http://www.pinvoke.net/default.aspx/advapi32.OpenProcessToken
    <DllImport("advapi32.dll", SetLastError:=True)>
    Public Function OpenProcessToken(ByVal ProcessHandle As IntPtr, ByVal DesiredAccess As Integer, ByRef TokenHandle As IntPtr) As Boolean
    End Function
    ' Retrieves the token's info. Fetches some blobs like user or SID information from the access token.
    ' until we can marshal a variable length type we do some here...
    ' The most important thing here is we're going to get the buffer length of the blob back.
    ' http://www.pinvoke.net/default.aspx/advapi32.GetTokenInformation
    <DllImport("advapi32.dll", SetLastError:=True)>
    Public Function GetTokenInformation(ByVal TokenHandle As IntPtr, ByVal TokenInformationClass As TOKEN_INFORMATION_CLASS, ByVal TokenInformation As IntPtr, ByVal TokenInformationLength As UInt32, <Out()> ByRef ReturnLength As UInt32) As Boolean
    End Function
    ' Converts a SID to string form.
    ' http://www.pinvoke.net/default.aspx/advapi32.ConvertSidToStringSid
    <DllImport("advapi32.dll", SetLastError:=True)>
    Public Function ConvertSidToStringSid(ByVal psid As IntPtr, ByRef pStringSid As String) As Boolean
    End Function
    ' Retrieves the termination status of a process.
    <DllImport("kernel32.dll", SetLastError:=True)>
    Public Function GetExitCodeProcess(ByVal hProcess As IntPtr, ByRef lpExitCode As UInt32) As Boolean
    End Function
    ' Closes an open object handle.
    <DllImport("kernel32.dll", SetLastError:=True)>
    Private Function CloseHandle(ByVal hObject As IntPtr) As Boolean
    End Function

    ' The SID
    ' http://www.pinvoke.net/default.aspx/Structures/SID_AND_ATTR.html
    <StructLayout(LayoutKind.Sequential)>
    Public Structure SID_AND_ATTRIBUTES
        ''' <summary>
        ''' Points into the buffer GetTokenInformation filled, so it stays valid only while that
        ''' buffer is allocated.
        ''' </summary>
        Public Sid As IntPtr
        Public Attributes As Integer
    End Structure
    ' The token's user
    ' http://www.pinvoke.net/default.aspx/Structures/TOKEN_USER.html
    <StructLayout(LayoutKind.Sequential)>
    Public Structure TOKEN_USER
        Public User As SID_AND_ATTRIBUTES
    End Structure
    ''' <summary>
    ''' Values start at 1 and each later member adds one, matching the Windows numbering. Inserting
    ''' or removing a member shifts every value after it.
    ''' </summary>
    Public Enum TOKEN_INFORMATION_CLASS
        ''' <summary>
        ''' The buffer receives a TOKEN_USER structure that contains the user account of the token.
        ''' </summary>
        TokenUser = 1
        ''' <summary>
        ''' The buffer receives a TOKEN_GROUPS structure that contains the group accounts associated with the token.
        ''' </summary>
        TokenGroups
        ''' <summary>
        ''' The buffer receives a TOKEN_PRIVILEGES structure that contains the privileges of the token.
        ''' </summary>
        TokenPrivileges
        ''' <summary>
        ''' The buffer receives a TOKEN_OWNER structure that contains the default owner security identifier (SID) for newly created objects.
        ''' </summary>
        TokenOwner
        ''' <summary>
        ''' The buffer receives a TOKEN_PRIMARY_GROUP structure that contains the default primary group SID for newly created objects.
        ''' </summary>
        TokenPrimaryGroup
        ''' <summary>
        ''' The buffer receives a TOKEN_DEFAULT_DACL structure that contains the default DACL for newly created objects.
        ''' </summary>
        TokenDefaultDacl
        ''' <summary>
        ''' The buffer receives a TOKEN_SOURCE structure that contains the source of the token. TOKEN_QUERY_SOURCE access is needed to retrieve this information.
        ''' </summary>
        TokenSource
        ''' <summary>
        ''' The buffer receives a TOKEN_TYPE value that indicates whether the token is a primary or impersonation token.
        ''' </summary>
        TokenType
        ''' <summary>
        ''' The buffer receives a SECURITY_IMPERSONATION_LEVEL value that indicates the impersonation level of the token. If the access token is not an impersonation token, the function fails.
        ''' </summary>
        TokenImpersonationLevel
        ''' <summary>
        ''' The buffer receives a TOKEN_STATISTICS structure that contains various token statistics.
        ''' </summary>
        TokenStatistics
        ''' <summary>
        ''' The buffer receives a TOKEN_GROUPS structure that contains the list of restricting SIDs in a restricted token.
        ''' </summary>
        TokenRestrictedSids
        ''' <summary>
        ''' The buffer receives a DWORD value that indicates the Terminal Services session identifier that is associated with the token.
        ''' </summary>
        TokenSessionId
        TokenGroupsAndPrivileges
        ''' <summary>
        ''' Reserved.
        ''' </summary>
        TokenSessionReference
        ''' <summary>
        ''' The buffer receives a DWORD value that is nonzero if the token includes the SANDBOX_INERT flag.
        ''' </summary>
        TokenSandBoxInert
        ''' <summary>
        ''' Reserved.
        ''' </summary>
        TokenAuditPolicy
        TokenOrigin
    End Enum
#End Region
    ''' <summary>
    ''' Returns the account name, without domain, of the user that owns process pid. Returns
    ''' "&lt;access denied&gt;" when the process cannot be opened.
    ''' </summary>
    Public Function GetUsernameFromProcessID(ByVal pid As Long) As String
        ' http://www.pinvoke.net/default.aspx/advapi32/GetTokenInformation.html
        '#Get a handle to the process
        Dim processHandle As Integer = OpenProcess(ProcessAccessFlags.QueryInformation, False, pid)
        Dim ReturnedTokenHandle As Int32
        Dim userSID As TOKEN_USER
        ' Zero means OpenProcess failed. That is the only failure reported as "<access denied>".
        If processHandle <> 0 Then
            Try
                '# Read the process' primary access token embedded to our process handle.
                If Not OpenProcessToken(processHandle, &H8, ReturnedTokenHandle) Then Throw New Win32Exception(Marshal.GetLastWin32Error())
                '# Read the length.
                Dim tokenInfLen As Integer = 0
                Dim success As Boolean
                ' The first call passes no buffer, fails by design and writes the required size into
                ' tokenInfLen, which sizes the allocation below.
                success = GetTokenInformation(ReturnedTokenHandle, TOKEN_INFORMATION_CLASS.TokenUser, IntPtr.Zero, tokenInfLen, tokenInfLen)
                '# Read the buffer.
                Dim tokInf = Marshal.AllocHGlobal(tokenInfLen)
                Try
                    ' The second call fills the buffer. It begins with a TOKEN_USER whose SID pointer
                    ' refers into the same buffer.
                    success = GetTokenInformation(ReturnedTokenHandle, TOKEN_INFORMATION_CLASS.TokenUser, tokInf, tokenInfLen, tokenInfLen)
                    If Not success Then Throw New Win32Exception(Marshal.GetLastWin32Error())
                    'Marshal the buffer. typeof(sid) = structure of type TOKEN_USER.
                    userSID = Marshal.PtrToStructure(tokInf, userSID.GetType())
                    '# Prepare to read the string representation.
                    Dim StringSid As String = "" : Dim TokenSidUsername As String = ""
                    '# Read the string representation. You can optionally read the domain name from this struct.
                    ConvertSidToStringSid(userSID.User.Sid, StringSid)
                    ' The SID goes through its string form to build a managed SecurityIdentifier.
                    Dim user As SecurityIdentifier = New SecurityIdentifier(StringSid)
                    ' Translate yields "DOMAIN\name" and throws IdentityNotMappedException when the SID
                    ' cannot be mapped to an account.
                    TokenSidUsername = user.Translate(GetType(NTAccount)).ToString
                    ' Keeps only the part after the backslash, e.g. "MYPC\Operator" becomes "Operator".
                    If TokenSidUsername.Contains("\") Then
                        TokenSidUsername = TokenSidUsername.Split("\")(1)
                    End If
                    Return TokenSidUsername
                Finally
                    Marshal.FreeHGlobal(tokInf)
                End Try
            Finally
                If ReturnedTokenHandle <> 0 Then CloseHandle(New IntPtr(ReturnedTokenHandle))
                CloseHandle(New IntPtr(processHandle))
            End Try
        Else
            Return "<access denied>"
        End If
    End Function
End Module
End Namespace
