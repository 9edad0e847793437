' Stands in for QuickBooks Desktop (the QBFC16 session manager): CreateObject("QBFC16.QBSessionManager")
' gives this class, which opens the XML company file that BeginSession names.
Imports System.IO
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Activation
Imports System.Runtime.Remoting.Messaging
Imports System.Runtime.Remoting.Proxies
Imports System.Runtime.Remoting.Services
Imports Interop.QBFC16
Imports QuickBooksStandIn

Namespace QBFC16

    ''' <summary>
    ''' The session manager, found by its ProgId or by its full name (both QBFC16.QBSessionManager).
    ''' Making one gives a proxy that is an IQBSessionManager and hands every call to a QBSession.
    ''' It is not declared with Implements: the interface's enum parameters (ENOpenMode,
    ''' ENConnectionType) carry TypeIdentifier, which another assembly cannot name. The members
    ''' below are what late-bound callers find; the proxy answers them too.
    ''' </summary>
    <ProgId("QBFC16.QBSessionManager")>
    <SessionManagerProxy>
    Public Class QBSessionManager
        Inherits ContextBoundObject

        Public Sub New()
        End Sub

        ' Answered by SessionManagerProxy (QBSession); declared so that late binding finds them.
        Public Sub OpenConnection(appID As Object, appName As Object)
        End Sub
        Public Sub OpenConnection2(appID As Object, appName As Object, connType As Object)
        End Sub
        Public Sub BeginSession(companyFile As Object, openMode As Object)
        End Sub
        Public Sub EndSession()
        End Sub
        Public Sub CloseConnection()
        End Sub
        Public Function GetCurrentCompanyFileName() As String
            Return Nothing
        End Function
        Public Function QBXMLVersionsForSession() As String()
            Return Nothing
        End Function
        Public Function CreateMsgSetRequest(Country As Object, qbXMLMajor As Object, qbXMLMinor As Object) As Object
            Return Nothing
        End Function
        Public Function DoRequests(request As Object) As Object
            Return Nothing
        End Function
        Public Function DoRequestsFromXMLString(qbXMLRequest As Object) As Object
            Return Nothing
        End Function
    End Class

    ''' <summary>Makes each new QBSessionManager a SessionManagerProxy.</summary>
    <AttributeUsage(AttributeTargets.Class)>
    Public Class SessionManagerProxyAttribute
        Inherits ProxyAttribute

        Public Overrides Function CreateInstance(serverType As Type) As MarshalByRefObject
            Return DirectCast(New SessionManagerProxy(serverType).GetTransparentProxy(), MarshalByRefObject)
        End Function
    End Class

    ''' <summary>Answers IQBSessionManager calls, typed or late-bound, by name from a QBSession.</summary>
    Public Class SessionManagerProxy
        Inherits RealProxy
        Implements IRemotingTypeInfo

        Private ReadOnly Session As New QBSession

        Public Sub New(serverType As Type)
            MyBase.New(serverType)
        End Sub

        Public Property TypeName As String Implements IRemotingTypeInfo.TypeName
            Get
                Return GetType(QBSessionManager).FullName
            End Get
            Set(value As String)
            End Set
        End Property

        Public Function CanCastTo(fromType As Type, o As Object) As Boolean Implements IRemotingTypeInfo.CanCastTo
            Return fromType Is GetType(IQBSessionManager)
        End Function

        Public Overrides Function Invoke(msg As IMessage) As IMessage
            If TypeOf msg Is IConstructionCallMessage Then
                Return EnterpriseServicesHelper.CreateConstructionReturnMessage(DirectCast(msg, IConstructionCallMessage), DirectCast(GetTransparentProxy(), MarshalByRefObject))
            End If
            Dim callMsg = DirectCast(msg, IMethodCallMessage)
            Dim mi = DirectCast(callMsg.MethodBase, MethodInfo)
            Try
                Dim ret As Object = Nothing
                If mi.DeclaringType Is GetType(Object) Then
                    Select Case mi.Name
                        Case "Equals" : ret = callMsg.Args(0) Is GetTransparentProxy()
                        Case "GetHashCode" : ret = Session.GetHashCode()
                        Case "ToString" : ret = GetType(QBSessionManager).FullName
                    End Select
                Else
                    Dim target = GetType(QBSession).GetMethod(mi.Name, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.IgnoreCase)
                    If target Is Nothing Then Throw New MissingMemberException(GetType(QBSessionManager).FullName, mi.Name)
                    ret = target.Invoke(Session, callMsg.Args)
                End If
                If mi.ReturnType IsNot GetType(Void) AndAlso ret IsNot Nothing AndAlso Not mi.ReturnType.IsInstanceOfType(ret) Then
                    ret = Convert.ChangeType(ret, mi.ReturnType)
                End If
                Return New ReturnMessage(ret, Nothing, 0, callMsg.LogicalCallContext, callMsg)
            Catch ex As TargetInvocationException
                Return New ReturnMessage(ex.InnerException, callMsg)
            Catch ex As Exception
                Return New ReturnMessage(ex, callMsg)
            End Try
        End Function
    End Class

    ''' <summary>
    ''' The session: BeginSession reads the company file, DoRequests answers a message set,
    ''' EndSession and CloseConnection write the company back.
    ''' </summary>
    Public Class QBSession

        Private Company As QBCompany
        Private ConnectionOpen As Boolean

        ''' <summary>
        ''' The application ID and name are ignored, unlike QuickBooks, which shows the name when
        ''' asking the user to let the application reach a company file.
        ''' </summary>
        Public Sub OpenConnection(appID As Object, appName As Object)
            ConnectionOpen = True
        End Sub

        ''' <summary>
        ''' The connection type is ignored, unlike QuickBooks, which uses it to choose how to reach
        ''' the company.
        ''' </summary>
        Public Sub OpenConnection2(appID As Object, appName As Object, connType As Object)
            ConnectionOpen = True
        End Sub

        Public Sub BeginSession(companyFile As Object, openMode As Object)
            Dim fileName = CStr(companyFile)
            If Not ConnectionOpen Then Throw New COMException("A connection has not been opened with QuickBooks.", &H80040401)
            If Company IsNot Nothing Then Throw New COMException("A session has already begun.", &H80040404)
            ' An empty name is refused here, unlike QuickBooks, where BeginSession with an empty
            ' file name uses the company file already open in QuickBooks.
            If String.IsNullOrEmpty(fileName) Then Throw New COMException("No QuickBooks company data file is open: the company file must be named.", &H80040403)
            If Not File.Exists(fileName) Then Throw New COMException("Could not find the QuickBooks company data file """ & fileName & """.", &H80040403)
            Company = New QBCompany(Path.GetFullPath(fileName))
        End Sub

        Public Sub EndSession()
            If Company Is Nothing Then Return
            ' The company file is written only here, when the session ends; QuickBooks records
            ' each request in the company file as it is processed.
            Company.Save()
            Company = Nothing
        End Sub

        Public Sub CloseConnection()
            If Company IsNot Nothing Then EndSession()
            ConnectionOpen = False
        End Sub

        Public Function GetCurrentCompanyFileName() As String
            If Company Is Nothing Then Return ""
            Return Company.FileName
        End Function

        ''' <summary>The qbXML versions the stand-in answers: 1.0 to 16.0.</summary>
        Public Function QBXMLVersionsForSession() As String()
            If Company Is Nothing Then Throw New COMException("A session has not begun.", &H80040402)
            ' This list is fixed; QuickBooks reports the versions its installed release supports,
            ' minor versions included.
            Return Enumerable.Range(1, 16).Select(Function(v) v & ".0").ToArray()
        End Function

        Public Function CreateMsgSetRequest(Country As Object, qbXMLMajor As Object, qbXMLMinor As Object) As Object
            Dim major = CInt(qbXMLMajor)
            ' Country is ignored, and the minor version appears only in the error text, unlike
            ' QBFC, which uses the country to decide which fields a request may carry.
            If major < 1 OrElse major > 16 Then Throw New COMException("The qbXML version " & major & "." & CInt(qbXMLMinor) & " is not supported.", &H80040413)
            Dim msgs As New XElement("QBXMLMsgsRq")
            Dim root As New XElement("QBXML", msgs)
            Return QBNode.Make(GetType(IMsgSetRequest), msgs, False)
        End Function

        Public Function DoRequests(request As Object) As Object
            Dim node = QBNode.NodeOf(request)
            If node Is Nothing Then Throw New COMException("The request set was not made by this session manager.", &H80040400)
            Return Answer(node.Element)
        End Function

        Public Function DoRequestsFromXMLString(qbXMLRequest As Object) As Object
            Dim doc = XDocument.Parse(CStr(qbXMLRequest))
            Dim msgs = doc.Descendants("QBXMLMsgsRq").FirstOrDefault()
            If msgs Is Nothing Then Throw New COMException("The request has no QBXMLMsgsRq element.", &H80040400)
            Return Answer(msgs)
        End Function

        Private Function Answer(msgs As XElement) As Object
            If Company Is Nothing Then Throw New COMException("A session has not begun.", &H80040402)
            Return QBNode.Make(GetType(IMsgSetResponse), Company.Process(msgs), True)
        End Function
    End Class
End Namespace
