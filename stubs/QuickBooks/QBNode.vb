' Stands in for QuickBooks Desktop (the QBFC16 SDK objects): one generic node serves every
' Interop.QBFC16 interface the program uses, over an element of a request, a response or the
' company file.
Imports System.Reflection
Imports System.Reflection.Emit
Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Messaging
Imports System.Runtime.Remoting.Proxies

Namespace QuickBooksStandIn

    ''' <summary>
    ''' A node answers a member by its name and its declared return type: a value holder reads or
    ''' writes the text of a child element, a list gives the child elements of one name, an object
    ''' gives a child element and an OR gives its branch. On the read side (responses) a missing
    ''' element gives Nothing, as QuickBooks does; on the request side it is made on first use.
    ''' </summary>
    Public Class QBNode
        Inherits RealProxy
        Implements IRemotingTypeInfo

        Friend Enum NodeKind
            Obj
            Holder
            List
        End Enum

        Friend ReadOnly NodeType As Type
        Friend ReadOnly Kind As NodeKind
        ''' <summary>The element the node stands on (for a list: the parent of its items).</summary>
        Friend Element As XElement
        ''' <summary>A holder not yet set has no element: it is made under Owner, named Name.</summary>
        Friend ReadOnly Owner As XElement
        Friend ReadOnly Name As String
        Friend ReadOnly IsRet As Boolean
        ''' <summary>A list's item element names; Nothing takes every child element.</summary>
        Friend ReadOnly ItemNames As String()
        ''' <summary>An OR made by a list stands on its branch element; others share their parent's.</summary>
        Friend ReadOnly WrapsBranch As Boolean

        Private Sub New(t As Type, kind As NodeKind, el As XElement, owner As XElement, name As String,
                        isRet As Boolean, itemNames As String(), wrapsBranch As Boolean)
            MyBase.New(FlatType(t))
            NodeType = t
            Me.Kind = kind
            Element = el
            Me.Owner = owner
            Me.Name = name
            Me.IsRet = isRet
            Me.ItemNames = itemNames
            Me.WrapsBranch = wrapsBranch
        End Sub

        ' ---- factories ----

        ''' <summary>The node for an interface over an element, as its transparent proxy.</summary>
        Public Shared Function Make(t As Type, el As XElement, isRet As Boolean) As Object
            If IsList(t) Then Return MakeList(t, el, Nothing, isRet)
            Return New QBNode(t, If(IsHolder(t), NodeKind.Holder, NodeKind.Obj), el, el?.Parent, el?.Name.LocalName, isRet, Nothing, False).GetTransparentProxy()
        End Function

        Friend Shared Function MakeList(t As Type, parent As XElement, itemNames As String(), isRet As Boolean) As Object
            Return New QBNode(t, NodeKind.List, parent, parent, Nothing, isRet, itemNames, False).GetTransparentProxy()
        End Function

        Private Shared Function MakeHolder(t As Type, owner As XElement, name As String, isRet As Boolean) As Object
            Return New QBNode(t, NodeKind.Holder, owner.Element(name), owner, name, isRet, Nothing, False).GetTransparentProxy()
        End Function

        Private Shared Function MakeBranch(t As Type, el As XElement, isRet As Boolean) As Object
            Return New QBNode(t, NodeKind.Obj, el, el.Parent, el.Name.LocalName, isRet, Nothing, True).GetTransparentProxy()
        End Function

        ''' <summary>The node behind a proxy, or Nothing.</summary>
        Public Shared Function NodeOf(proxy As Object) As QBNode
            If proxy Is Nothing OrElse Not RemotingServices.IsTransparentProxy(proxy) Then Return Nothing
            Return TryCast(RemotingServices.GetRealProxy(proxy), QBNode)
        End Function

        ' ---- the proxied type ----

        Private Shared ReadOnly FlatTypes As New Dictionary(Of Type, Type)
        Private Shared FlatModule As ModuleBuilder

        ''' <summary>
        ''' The type a node's proxy shows to GetType: an interface that inherits t and declares
        ''' again every member of t and of the interfaces t inherits. The late binder looks only at
        ''' the members a type declares itself, so without this an inherited member (IQBBase.Type,
        ''' the item fields of IItemRetFields) would not be found on an Object.
        ''' </summary>
        Friend Shared Function FlatType(t As Type) As Type
            If Not t.IsInterface OrElse Not t.GetInterfaces().Any(Function(i) i.GetMembers().Length > 0) Then Return t
            SyncLock FlatTypes
                Dim f As Type = Nothing
                If FlatTypes.TryGetValue(t, f) Then Return f
                If FlatModule Is Nothing Then
                    Dim ab = AppDomain.CurrentDomain.DefineDynamicAssembly(New AssemblyName("QuickBooksStandIn.Flat"), AssemblyBuilderAccess.Run)
                    FlatModule = ab.DefineDynamicModule("QuickBooksStandIn.Flat")
                End If
                Dim tb = FlatModule.DefineType("Interop.QBFC16.Flat." & t.Name, TypeAttributes.Public Or TypeAttributes.Interface Or TypeAttributes.Abstract)
                tb.AddInterfaceImplementation(t)
                Dim made As New Dictionary(Of String, MethodBuilder)(StringComparer.OrdinalIgnoreCase)
                Dim props As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
                For Each i In {t}.Concat(t.GetInterfaces())
                    For Each m In i.GetMethods()
                        Dim key = m.Name & "/" & m.GetParameters().Length
                        If made.ContainsKey(key) Then Continue For
                        Dim mb = tb.DefineMethod(m.Name, MethodAttributes.Public Or MethodAttributes.Abstract Or MethodAttributes.Virtual Or MethodAttributes.HideBySig Or MethodAttributes.NewSlot Or (m.Attributes And MethodAttributes.SpecialName),
                                                 m.ReturnType, m.GetParameters().Select(Function(p) p.ParameterType).ToArray())
                        For Each p In m.GetParameters()
                            mb.DefineParameter(p.Position + 1, p.Attributes, p.Name)
                        Next
                        made(key) = mb
                    Next
                    For Each p In i.GetProperties()
                        If Not props.Add(p.Name) Then Continue For
                        Dim pb = tb.DefineProperty(p.Name, PropertyAttributes.None, p.PropertyType, Nothing)
                        Dim g As MethodBuilder = Nothing
                        If p.CanRead AndAlso made.TryGetValue("get_" & p.Name & "/0", g) Then pb.SetGetMethod(g)
                        If p.CanWrite AndAlso made.TryGetValue("set_" & p.Name & "/1", g) Then pb.SetSetMethod(g)
                    Next
                Next
                f = tb.CreateType()
                FlatTypes(t) = f
                Return f
            End SyncLock
        End Function

        ' ---- interface classification, by the QBFC16 naming ----

        Friend Shared Function IsHolder(t As Type) As Boolean
            Return t.IsInterface AndAlso t.Name.StartsWith("IQB") AndAlso t.Name.EndsWith("Type")
        End Function

        Friend Shared Function IsList(t As Type) As Boolean
            Return t.IsInterface AndAlso t.Name.EndsWith("List")
        End Function

        Friend Shared Function IsOr(t As Type) As Boolean
            Return t.IsInterface AndAlso t.Name.StartsWith("IOR") AndAlso Not IsList(t)
        End Function

        Friend Shared Function QBType(name As String) As Type
            Return GetType(Interop.QBFC16.IQBBase).Assembly.GetType("Interop.QBFC16." & name, False, True)
        End Function

        ''' <summary>A member of an interface or of the interfaces it inherits.</summary>
        Friend Shared Function FindMethod(t As Type, name As String) As MethodInfo
            For Each i In {t}.Concat(t.GetInterfaces())
                For Each m In i.GetMethods()
                    If String.Equals(m.Name, name, StringComparison.OrdinalIgnoreCase) Then Return m
                Next
            Next
            Return Nothing
        End Function

        ''' <summary>The item interface of a list: GetAt's or Append's type, else the list's name less "List".</summary>
        Friend Shared Function ListItemType(t As Type) As Type
            Dim m = If(FindMethod(t, "GetAt"), FindMethod(t, "Append"))
            If m IsNot Nothing AndAlso m.ReturnType.IsInterface Then Return m.ReturnType
            Return QBType(t.Name.Substring(0, t.Name.Length - 4))
        End Function

        ''' <summary>
        ''' The branch element names of an OR: its object properties, and the members of the
        ''' enum named after it (ENORItemRet names every item kind).
        ''' </summary>
        Friend Shared Function OrBranches(t As Type) As String()
            Dim names As New List(Of String)
            For Each p In t.GetProperties()
                If p.Name <> "ortype" AndAlso p.Name <> "Type" Then names.Add(p.Name)
            Next
            Dim en = QBType("EN" & t.Name.Substring(1))
            If en IsNot Nothing AndAlso en.IsEnum Then
                For Each n In [Enum].GetNames(en)
                    Dim s = QBValues.StripEnumPrefix(n)
                    If s <> "NA" AndAlso Not names.Contains(s) Then names.Add(s)
                Next
            End If
            Return names.ToArray()
        End Function

        ''' <summary>The element names of a list's items, from the member name that gave the list.</summary>
        Friend Shared Function ListItemNames(memberName As String, listType As Type) As String()
            Dim item = ListItemType(listType)
            If item IsNot Nothing AndAlso IsOr(item) Then
                Return OrBranches(item).Concat({item.Name.Substring(1)}).ToArray()
            End If
            Dim n = memberName
            If n.EndsWith("List") Then n = n.Substring(0, n.Length - 4)
            Return {n}
        End Function

        ' ---- IRemotingTypeInfo ----

        Public Property TypeName As String Implements IRemotingTypeInfo.TypeName
            Get
                Return NodeType.FullName
            End Get
            Set(value As String)
            End Set
        End Property

        ''' <summary>Only the QBFC16 interfaces: accepting others would mislead the late binder.</summary>
        Public Function CanCastTo(fromType As Type, o As Object) As Boolean Implements IRemotingTypeInfo.CanCastTo
            Return fromType.IsInterface AndAlso fromType.Namespace = "Interop.QBFC16"
        End Function

        ' ---- dispatch ----

        Public Overrides Function Invoke(msg As IMessage) As IMessage
            Dim callMsg = DirectCast(msg, IMethodCallMessage)
            Dim mi = DirectCast(callMsg.MethodBase, MethodInfo)
            Try
                Dim ret = Dispatch(mi, callMsg.Args)
                If mi.ReturnType IsNot GetType(Void) Then ret = QBValues.ToReturnType(ret, mi.ReturnType)
                Return New ReturnMessage(ret, Nothing, 0, callMsg.LogicalCallContext, callMsg)
            Catch ex As TargetInvocationException
                Return New ReturnMessage(ex.InnerException, callMsg)
            Catch ex As Exception
                Return New ReturnMessage(ex, callMsg)
            End Try
        End Function

        Private Function Dispatch(mi As MethodInfo, args As Object()) As Object
            Dim name = mi.Name
            If mi.DeclaringType Is GetType(Object) Then
                Select Case name
                    Case "Equals" : Return args(0) IsNot Nothing AndAlso NodeOf(args(0)) IsNot Nothing AndAlso NodeOf(args(0)).Element Is Element
                    Case "GetHashCode" : Return If(Element Is Nothing, 0, Element.GetHashCode())
                    Case "ToString" : Return NodeType.Name
                    Case Else : Return Nothing
                End Select
            End If
            If name.StartsWith("set_") Then
                SetPlain(name.Substring(4), args(args.Length - 1))
                Return Nothing
            End If
            If name.StartsWith("get_") Then name = name.Substring(4)

            Select Case Kind
                Case NodeKind.Holder
                    Dim r = HolderCall(name, mi, args)
                    If r IsNot NotHandled Then Return r
                Case NodeKind.List
                    Dim r = ListCall(name, mi, args)
                    If r IsNot NotHandled Then Return r
            End Select

            ' Lengths are not limited: holders and references take any text.
            If name = "GetMaxLength" OrElse name = "GetMaxLengthByEdition" Then Return 99999
            If name = "ToXMLString" Then Return QBValues.ToXml(Element)
            If name = "ClearRequests" Then
                Element.Elements().Where(Function(e) e.Name.LocalName.EndsWith("Rq")).Remove()
                Return Nothing
            End If
            If name.StartsWith("Append") AndAlso name.EndsWith("Rq") AndAlso args.Length = 0 Then
                Dim rq As New XElement(name.Substring(6))
                Element.Add(rq)
                Return Make(mi.ReturnType, rq, False)
            End If
            If name = "Type" AndAlso IsHolder(mi.ReturnType) Then Return TypeHolder(mi.ReturnType)
            If name = "Detail" Then Return Detail()
            If name = "ortype" Then Return OrType(mi.ReturnType)
            Return Member(name, mi.ReturnType)
        End Function

        Private Shared ReadOnly NotHandled As New Object

        ''' <summary>A property or parameterless function, by its declared type.</summary>
        Private Function Member(name As String, rt As Type) As Object
            If rt Is GetType(Void) Then Return Nothing
            If Not rt.IsInterface Then Return GetPlain(name, rt)
            Dim host = Element
            If host Is Nothing Then Return Nothing

            ' An OR made by a list stands on its branch element: the branch of that name is the
            ' element itself, once a request-side placeholder has taken the name.
            If WrapsBranch AndAlso IsOr(NodeType) AndAlso OrBranches(NodeType).Contains(name) Then
                If host.Name.LocalName = name Then Return Make(rt, host, IsRet)
                If Not IsRet AndAlso host.Name.LocalName = NodeType.Name.Substring(1) Then
                    host.Name = name
                    Return Make(rt, host, IsRet)
                End If
                Return Nothing
            End If

            If IsHolder(rt) Then
                If IsRet AndAlso host.Element(name) Is Nothing Then Return Nothing
                Return MakeHolder(rt, host, name, IsRet)
            End If
            If IsList(rt) Then
                ' The response list holds every response; other lists their items' elements.
                Dim names = If(name = "ResponseList", Nothing, ListItemNames(name, rt))
                If IsRet AndAlso names Is Nothing Then Return MakeList(rt, host, Nothing, IsRet)
                If IsRet AndAlso Not host.Elements().Any(Function(e) names.Contains(e.Name.LocalName)) Then Return Nothing
                Return MakeList(rt, host, names, IsRet)
            End If
            If IsOr(rt) Then
                ' An OR property shares its parent's element: its branches are that element's children.
                If IsRet Then
                    Dim branches = OrBranches(rt)
                    Dim present = host.Elements().Any(Function(e) branches.Any(Function(b) e.Name.LocalName = b OrElse e.Name.LocalName & "List" = b))
                    If Not present Then Return Nothing
                End If
                Return New QBNode(rt, NodeKind.Obj, host, host.Parent, host.Name.LocalName, IsRet, Nothing, False).GetTransparentProxy()
            End If
            Dim child = host.Element(name)
            If child Is Nothing Then
                If IsRet Then Return Nothing
                child = New XElement(name)
                host.Add(child)
            End If
            Return Make(rt, child, IsRet)
        End Function

        ''' <summary>A plain value (the response's StatusCode, an OnError) is an attribute or a child's text.</summary>
        Private Function GetPlain(name As String, rt As Type) As Object
            If Element Is Nothing Then Return Nothing
            Dim a = Element.Attributes().FirstOrDefault(Function(x) String.Equals(x.Name.LocalName, name, StringComparison.OrdinalIgnoreCase))
            If a IsNot Nothing Then Return QBValues.FromText(a.Value, rt)
            Dim c = Element.Element(name)
            If c IsNot Nothing Then Return QBValues.FromText(c.Value, rt)
            Return Nothing
        End Function

        Private Sub SetPlain(name As String, value As Object)
            Dim el = If(Element, Owner)
            el.SetAttributeValue(name, QBValues.ToText(value, If(value Is Nothing, GetType(String), value.GetType()), False, False))
        End Sub

        ''' <summary>IResponse.Type names the response; IQBBase.Type names the interface.</summary>
        Private Function TypeHolder(rt As Type) As Object
            Dim vt = QBValues.HolderValueType(rt)
            Dim text As String
            If vt Is QBType("ENResponseType") Then
                text = Element.Name.LocalName
            Else
                ' The interface's own member of the enum, else that of an interface it inherits;
                ' with neither the holder is empty.
                text = ""
                For Each i In {NodeType}.Concat(NodeType.GetInterfaces())
                    Dim n = i.Name.Substring(1)
                    If Not vt.IsEnum OrElse [Enum].GetNames(vt).Any(Function(e) QBValues.StripEnumPrefix(e) = n) Then
                        text = n
                        Exit For
                    End If
                Next
            End If
            Return New QBNode(rt, NodeKind.Holder, New XElement("Type", text), Nothing, "Type", True, Nothing, False).GetTransparentProxy()
        End Function

        ''' <summary>The response's Detail: its records as the matching RetList, or its one Ret.</summary>
        Private Function Detail() As Object
            If Element Is Nothing OrElse CInt(If(GetPlain("statusCode", GetType(Integer)), 0)) <> 0 Then Return Nothing
            Dim rs = Element.Name.LocalName
            Dim dt = QBCompany.DetailType(rs.Substring(0, rs.Length - 2))
            If dt Is Nothing Then Return Nothing
            If IsList(dt) Then Return MakeList(dt, Element, Nothing, True)
            Dim one = Element.Elements().FirstOrDefault()
            If one Is Nothing Then Return Nothing
            Return Make(dt, one, True)
        End Function

        ''' <summary>An OR's kind: the enum member named after its branch element.</summary>
        Private Function OrType(rt As Type) As Object
            Dim branch As String = Nothing
            If WrapsBranch Then
                branch = Element.Name.LocalName
            ElseIf Element IsNot Nothing Then
                Dim names = OrBranches(NodeType)
                branch = Element.Elements().Select(Function(e) e.Name.LocalName).FirstOrDefault(Function(n) names.Contains(n))
            End If
            If rt.IsEnum Then
                For Each n In [Enum].GetNames(rt)
                    If branch IsNot Nothing AndAlso QBValues.StripEnumPrefix(n) = branch Then Return [Enum].Parse(rt, n)
                Next
                For Each n In [Enum].GetNames(rt)
                    If n.EndsWith("NA") Then Return [Enum].Parse(rt, n)
                Next
                Return [Enum].ToObject(rt, -1)
            End If
            Return branch
        End Function

        ' ---- value holders ----

        Private Function HolderCall(name As String, mi As MethodInfo, args As Object()) As Object
            Dim vt = QBValues.HolderValueType(NodeType)
            Dim el = If(Element, Owner?.Element(Me.Name))
            Element = el
            Select Case name.ToLowerInvariant()
                Case "getvalue"
                    If el Is Nothing Then Throw New InvalidOperationException("The value of " & Me.Name & " has not been set.")
                    Return QBValues.FromText(el.Value, If(mi.ReturnType Is GetType(Object), vt, mi.ReturnType))
                Case "getasstring"
                    If el Is Nothing Then Return ""
                    Return el.Value
                Case "isset"
                    Return el IsNot Nothing
                Case "setvalue", "setasstring"
                    Dim dateOnly = args.Length > 1 AndAlso CBool(args(1))
                    Dim text = QBValues.ToText(args(0), vt, dateOnly, NodeType.Name.Contains("DateTime"))
                    SetText(text)
                    Return Nothing
                Case "setempty"
                    SetText("")
                    Return Nothing
            End Select
            Return NotHandled
        End Function

        Private Sub SetText(text As String)
            If Element Is Nothing Then
                Element = New XElement(Me.Name)
                Owner.Add(Element)
            End If
            Element.Value = text
        End Sub

        ' ---- lists ----

        Private Function Items() As List(Of XElement)
            If Element Is Nothing Then Return New List(Of XElement)
            If ItemNames Is Nothing Then Return Element.Elements().ToList()
            Return Element.Elements().Where(Function(e) ItemNames.Contains(e.Name.LocalName)).ToList()
        End Function

        Private Function ListCall(name As String, mi As MethodInfo, args As Object()) As Object
            Select Case name.ToLowerInvariant()
                Case "count"
                    Return Items().Count
                Case "getat"
                    Dim all = Items()
                    Dim i = CInt(args(0))
                    If i < 0 OrElse i >= all.Count Then Throw New ArgumentOutOfRangeException("index", "Index " & i & " is outside the list of " & all.Count & ".")
                    Return ItemNode(mi.ReturnType, all(i))
                Case "getatasstring"
                    Return Items()(CInt(args(0))).Value
                Case "append"
                    Dim it = mi.ReturnType
                    Dim el As New XElement(If(IsOr(it), it.Name.Substring(1), ItemNames(0)))
                    Element.Add(el)
                    Return ItemNode(it, el)
                Case "add", "addasstring"
                    Dim el As New XElement(ItemNames(0), QBValues.ToText(args(0), If(args(0) Is Nothing, GetType(String), args(0).GetType()), False, False))
                    Element.Add(el)
                    Return Nothing
            End Select
            Return NotHandled
        End Function

        Private Function ItemNode(it As Type, el As XElement) As Object
            ' A list of Ret records from a Detail may hold kinds the declared item type does not
            ' name (every item kind under IORItemRet); each item keeps the declared type.
            If IsOr(it) Then Return MakeBranch(it, el, IsRet)
            Return Make(it, el, IsRet)
        End Function
    End Class
End Namespace
