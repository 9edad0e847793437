' Stands in for QuickBooks Desktop (the QBFC16 value holders): converts the values the program
' sets and reads to and from the text kept in the company file and the requests.
Imports System.Globalization

Namespace QuickBooksStandIn

    Friend Module QBValues

        Private ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture

        ''' <summary>"ldtCustomer" -> "Customer", "rtCompanyQueryRs" -> "CompanyQueryRs".</summary>
        Public Function StripEnumPrefix(n As String) As String
            Dim i = 0
            While i < n.Length - 1 AndAlso Char.IsLower(n(i))
                i += 1
            End While
            Return n.Substring(i)
        End Function

        ''' <summary>The value type of a holder: its GetValue's type, else its SetValue's, else String.</summary>
        Public Function HolderValueType(t As Type) As Type
            Dim g = QBNode.FindMethod(t, "GetValue")
            If g IsNot Nothing AndAlso g.ReturnType IsNot GetType(Object) Then Return g.ReturnType
            Dim s = QBNode.FindMethod(t, "SetValue")
            If s IsNot Nothing AndAlso s.GetParameters().Length > 0 AndAlso s.GetParameters()(0).ParameterType IsNot GetType(Object) Then
                Return s.GetParameters()(0).ParameterType
            End If
            Select Case t.Name
                Case "IQBAmountType", "IQBPriceType", "IQBQuanType", "IQBPercentType" : Return GetType(Double)
                Case "IQBBoolType" : Return GetType(Boolean)
                Case "IQBIntType" : Return GetType(Integer)
                Case "IQBDateType", "IQBDateTimeType" : Return GetType(Date)
            End Select
            ' An enum holder without a typed member: IQBENTxnTypeType -> ENTxnType.
            If t.Name.StartsWith("IQBEN") Then
                Dim en = QBNode.QBType(t.Name.Substring(3, t.Name.Length - 7))
                If en IsNot Nothing Then Return en
            End If
            Return GetType(String)
        End Function

        ''' <summary>The text stored for a value given to a holder of value type vt; invalid values raise.</summary>
        Public Function ToText(value As Object, vt As Type, dateOnly As Boolean, isDateTime As Boolean) As String
            If value Is Nothing Then Return ""
            If vt Is GetType(Date) OrElse (TypeOf value Is Date AndAlso vt Is GetType(String)) Then
                Dim d As Date
                If TypeOf value Is Date Then
                    d = CDate(value)
                ElseIf Not Date.TryParse(CStr(value), d) AndAlso Not Date.TryParse(CStr(value), Inv, DateTimeStyles.None, d) Then
                    Throw New FormatException("""" & CStr(value) & """ is not a valid date.")
                End If
                If isDateTime AndAlso Not dateOnly Then Return d.ToString("yyyy-MM-ddTHH:mm:ss", Inv)
                Return d.ToString("yyyy-MM-dd", Inv)
            End If
            If vt Is GetType(Boolean) Then
                Return If(ParseBool(value), "true", "false")
            End If
            If vt.IsEnum Then
                Return StripEnumPrefix(EnumName(value, vt))
            End If
            If TypeOf value Is [Enum] Then Return StripEnumPrefix(value.ToString())
            If vt Is GetType(Double) OrElse vt Is GetType(Decimal) OrElse vt Is GetType(Single) Then
                Return ParseNumber(value).ToString(Inv)
            End If
            If vt Is GetType(Integer) OrElse vt Is GetType(Short) OrElse vt Is GetType(Long) Then
                Dim n = ParseNumber(value)
                If n <> Math.Truncate(n) Then Throw New FormatException("""" & CStr(value) & """ is not a whole number.")
                Return CLng(n).ToString(Inv)
            End If
            If TypeOf value Is Boolean Then Return If(CBool(value), "true", "false")
            If TypeOf value Is Double OrElse TypeOf value Is Decimal OrElse TypeOf value Is Single Then
                Return Convert.ToDecimal(value).ToString(Inv)
            End If
            Return CStr(value)
        End Function

        Private Function ParseNumber(value As Object) As Decimal
            If TypeOf value Is String Then
                Dim s = CStr(value).Trim()
                Dim d As Decimal
                If Decimal.TryParse(s, NumberStyles.Any, CultureInfo.CurrentCulture, d) Then Return d
                If Decimal.TryParse(s, NumberStyles.Any, Inv, d) Then Return d
                Throw New FormatException("""" & s & """ is not a valid number.")
            End If
            Return Convert.ToDecimal(value)
        End Function

        Private Function ParseBool(value As Object) As Boolean
            If TypeOf value Is Boolean Then Return CBool(value)
            If TypeOf value Is String Then
                Select Case CStr(value).Trim().ToLowerInvariant()
                    Case "true", "1", "-1", "yes", "y", "t" : Return True
                    Case "false", "0", "no", "n", "f", "" : Return False
                End Select
                Throw New FormatException("""" & CStr(value) & """ is not a valid boolean.")
            End If
            Return Convert.ToDouble(value) <> 0
        End Function

        ''' <summary>The enum member a value names: an enum, a number, a member name or its stripped form.</summary>
        Private Function EnumName(value As Object, et As Type) As String
            If TypeOf value Is [Enum] OrElse TypeOf value Is Integer OrElse TypeOf value Is Short OrElse TypeOf value Is Long OrElse TypeOf value Is Byte Then
                Dim n = Convert.ToInt64(value)
                Dim name = [Enum].GetName(et, [Enum].ToObject(et, n))
                If name Is Nothing Then Throw New ArgumentException(n & " is not a valid " & et.Name & " value.")
                Return name
            End If
            Dim s = CStr(value).Trim()
            Dim num As Long
            If Long.TryParse(s, num) Then Return EnumName(num, et)
            For Each n In [Enum].GetNames(et)
                If String.Equals(n, s, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(StripEnumPrefix(n), s, StringComparison.OrdinalIgnoreCase) Then Return n
            Next
            Throw New ArgumentException("""" & s & """ is not a valid " & et.Name & " value.")
        End Function

        ''' <summary>The stored text as a value of type rt.</summary>
        Public Function FromText(text As String, rt As Type) As Object
            If rt Is GetType(String) OrElse rt Is GetType(Object) Then Return text
            If text Is Nothing OrElse (text = "" AndAlso rt.IsEnum) Then Return Nothing
            If rt.IsEnum Then Return [Enum].Parse(rt, EnumName(text, rt))
            If rt Is GetType(Date) Then
                If text = "" Then Return Nothing
                Return Date.Parse(text, Inv, DateTimeStyles.None)
            End If
            If rt Is GetType(Boolean) Then Return ParseBool(text)
            If text.Trim() = "" Then Return Nothing
            Dim d = Decimal.Parse(text, NumberStyles.Any, Inv)
            Return Convert.ChangeType(d, rt, Inv)
        End Function

        ''' <summary>A result in the exact type a member declares (the proxy's return message needs it).</summary>
        Public Function ToReturnType(value As Object, rt As Type) As Object
            If value Is Nothing Then
                If rt.IsValueType Then Return Activator.CreateInstance(rt)
                Return Nothing
            End If
            If rt.IsInstanceOfType(value) Then Return value
            If rt.IsEnum Then Return [Enum].ToObject(rt, value)
            If rt Is GetType(String) Then Return value.ToString()
            If rt.IsInterface Then Return value
            Return Convert.ChangeType(value, rt, Inv)
        End Function

        ''' <summary>A request or response as qbXML-like text.</summary>
        Public Function ToXml(el As XElement) As String
            If el Is Nothing Then Return ""
            Dim root = el
            While root.Parent IsNot Nothing
                root = root.Parent
            End While
            ' The qbxml header always says 16.0, whatever version the message set was made for,
            ' unlike QBFC, whose text for a request names the version given to
            ' CreateMsgSetRequest.
            Return "<?xml version=""1.0"" encoding=""utf-8""?>" & vbCrLf & "<?qbxml version=""16.0""?>" & vbCrLf & root.ToString()
        End Function
    End Module
End Namespace
