' Stand-in for the CookComputing.XmlRpc client library, which no package registry serves: a real
' XML-RPC client over HTTP. XmlRpcProxyGen.Create(Of T) makes a proxy of an interface whose methods
' carry XmlRpcMethod; a call sends the method name and arguments (strings, integers, doubles,
' booleans, arrays, structures) and reads the response into the declared return type, matching
' structure members to fields and properties by name. A fault raises XmlRpcFaultException.
Imports System.Net
Imports System.Runtime.Remoting.Messaging
Imports System.Runtime.Remoting.Proxies
Imports System.Globalization

Public Interface IXmlRpcProxy
    Property Url As String
End Interface

<AttributeUsage(AttributeTargets.Method)>
Public Class XmlRpcMethodAttribute
    Inherits Attribute

    Public Sub New(ByVal method As String)
        Me.Method = method
    End Sub

    Public ReadOnly Property Method As String
End Class

Public Class XmlRpcFaultException
    Inherits ApplicationException

    Public Sub New(ByVal faultCode As Integer, ByVal faultString As String)
        MyBase.New(faultString)
        Me.FaultCode = faultCode
        Me.FaultString = faultString
    End Sub

    Public ReadOnly Property FaultCode As Integer
    Public ReadOnly Property FaultString As String
End Class

Public Class XmlRpcProxyGen
    Public Shared Function Create(Of T)() As T
        Return CType(New XmlRpcClientProxy(GetType(T)).GetTransparentProxy(), T)
    End Function
End Class

Friend Class XmlRpcClientProxy
    Inherits RealProxy

    Private m_url As String = ""

    Public Sub New(ByVal type As Type)
        MyBase.New(type)
    End Sub

    Public Overrides Function Invoke(ByVal msg As IMessage) As IMessage
        Dim mc As IMethodCallMessage = CType(msg, IMethodCallMessage)
        Try
            Dim method As MethodInfo = CType(mc.MethodBase, MethodInfo)
            Select Case method.Name
                Case "get_Url" : Return New ReturnMessage(m_url, Nothing, 0, mc.LogicalCallContext, mc)
                Case "set_Url"
                    m_url = CStr(mc.Args(0))
                    Return New ReturnMessage(Nothing, Nothing, 0, mc.LogicalCallContext, mc)
            End Select
            Dim attr = method.GetCustomAttribute(Of XmlRpcMethodAttribute)()
            Dim name As String = If(attr Is Nothing, method.Name, attr.Method)
            Dim result As Object = XmlRpcSerializer.FromValue(Post(XmlRpcSerializer.Request(name, mc.Args)), method.ReturnType)
            Return New ReturnMessage(result, Nothing, 0, mc.LogicalCallContext, mc)
        Catch ex As Exception
            Return New ReturnMessage(ex, mc)
        End Try
    End Function

    ''' <summary>Sends the call and returns the value of the response, or raises its fault.</summary>
    Private Function Post(ByVal request As String) As XElement
        Dim response As String
        Using wc As New WebClient()
            wc.Encoding = Text.Encoding.UTF8
            wc.Headers(HttpRequestHeader.ContentType) = "text/xml"
            response = wc.UploadString(m_url, request)
        End Using
        Dim root As XElement = XElement.Parse(response)
        Dim fault As XElement = root.Element("fault")
        If fault IsNot Nothing Then
            Dim f = CType(XmlRpcSerializer.Parse(fault.Element("value")), Dictionary(Of String, Object))
            Throw New XmlRpcFaultException(CInt(f("faultCode")), CStr(f("faultString")))
        End If
        Return root.Element("params").Element("param").Element("value")
    End Function
End Class

Friend Module XmlRpcSerializer

    Public Function Request(ByVal method As String, ByVal args() As Object) As String
        Dim call_ As New XElement("methodCall", New XElement("methodName", method),
                                  New XElement("params", args.Select(Function(a) New XElement("param", ToValue(a)))))
        Return "<?xml version=""1.0""?>" & call_.ToString(SaveOptions.DisableFormatting)
    End Function

    Public Function ToValue(ByVal o As Object) As XElement
        Dim inner As XElement
        ' A null argument goes out as an empty string here, whereas XML-RPC.NET by default refuses
        ' a null parameter with an exception.
        If o Is Nothing OrElse TypeOf o Is String OrElse TypeOf o Is Char Then
            inner = New XElement("string", If(o, "").ToString())
        ElseIf TypeOf o Is Boolean Then
            inner = New XElement("boolean", If(CBool(o), "1", "0"))
        ElseIf TypeOf o Is Integer OrElse TypeOf o Is Short OrElse TypeOf o Is Byte Then
            inner = New XElement("int", System.Convert.ToInt32(o))
        ElseIf TypeOf o Is Long Then
            inner = New XElement("double", CDbl(o).ToString("R", CultureInfo.InvariantCulture))
        ElseIf TypeOf o Is Double OrElse TypeOf o Is Single OrElse TypeOf o Is Decimal Then
            inner = New XElement("double", System.Convert.ToDouble(o).ToString("R", CultureInfo.InvariantCulture))
        ElseIf TypeOf o Is DateTime Then
            inner = New XElement("dateTime.iso8601", CDate(o).ToString("yyyyMMdd\THH:mm:ss", CultureInfo.InvariantCulture))
        ElseIf TypeOf o Is Array Then
            inner = New XElement("array", New XElement("data", CType(o, Array).Cast(Of Object).Select(Function(x) ToValue(x))))
        Else
            Dim members As New List(Of XElement)
            For Each f As FieldInfo In o.GetType().GetFields(BindingFlags.Public Or BindingFlags.Instance)
                members.Add(New XElement("member", New XElement("name", f.Name), ToValue(f.GetValue(o))))
            Next
            For Each p As PropertyInfo In o.GetType().GetProperties(BindingFlags.Public Or BindingFlags.Instance)
                If p.CanRead AndAlso p.GetIndexParameters().Length = 0 Then members.Add(New XElement("member", New XElement("name", p.Name), ToValue(p.GetValue(o))))
            Next
            inner = New XElement("struct", members)
        End If
        Return New XElement("value", inner)
    End Function

    ''' <summary>A value as String, Integer, Double, Boolean, DateTime, List(Of Object) or Dictionary(Of String, Object).</summary>
    Public Function Parse(ByVal value As XElement) As Object
        Dim typed As XElement = value.Elements().FirstOrDefault()
        If typed Is Nothing Then Return value.Value
        Select Case typed.Name.LocalName
            Case "int", "i4", "i8" : Return Long.Parse(typed.Value.Trim(), CultureInfo.InvariantCulture)
            Case "double" : Return Double.Parse(typed.Value.Trim(), CultureInfo.InvariantCulture)
            Case "boolean" : Return typed.Value.Trim() = "1"
            Case "dateTime.iso8601" : Return DateTime.ParseExact(typed.Value.Trim(), "yyyyMMdd\THH:mm:ss", CultureInfo.InvariantCulture)
            Case "array" : Return typed.Element("data").Elements("value").Select(Function(v) Parse(v)).ToList()
            Case "struct"
                Dim d As New Dictionary(Of String, Object)
                For Each m As XElement In typed.Elements("member")
                    d(m.Element("name").Value) = Parse(m.Element("value"))
                Next
                Return d
            Case "nil" : Return Nothing
            Case Else : Return typed.Value
        End Select
    End Function

    Public Function FromValue(ByVal value As XElement, ByVal target As Type) As Object
        Return Fit(Parse(value), target)
    End Function

    ''' <summary>Fits a parsed value to the declared type; a value that does not fit gives the type's default.</summary>
    Private Function Fit(ByVal o As Object, ByVal target As Type) As Object
        If target Is GetType(Object) OrElse target Is GetType(Void) Then Return o
        If target.IsArray Then
            Dim list = TryCast(o, List(Of Object))
            If list Is Nothing Then Return Nothing
            Dim arr As Array = Array.CreateInstance(target.GetElementType(), list.Count)
            For i As Integer = 0 To list.Count - 1
                arr.SetValue(Fit(list(i), target.GetElementType()), i)
            Next
            Return arr
        End If
        Dim struct = TryCast(o, Dictionary(Of String, Object))
        If struct IsNot Nothing Then
            If target Is GetType(String) Then Return Nothing
            ' Held as ValueType: an Object variable would hand each SetValue a copy of a structure.
            Dim result As ValueType = Nothing
            Dim instance As Object = Nothing
            If target.IsValueType Then result = CType(Activator.CreateInstance(target), ValueType) Else instance = Activator.CreateInstance(target)
            For Each kv In struct
                Dim f As FieldInfo = target.GetField(kv.Key, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance)
                Dim p As PropertyInfo = target.GetProperty(kv.Key, BindingFlags.Public Or BindingFlags.Instance)
                If f IsNot Nothing AndAlso result IsNot Nothing Then
                    f.SetValue(result, Fit(kv.Value, f.FieldType))
                ElseIf f IsNot Nothing Then
                    f.SetValue(instance, Fit(kv.Value, f.FieldType))
                ElseIf p IsNot Nothing AndAlso p.CanWrite AndAlso result IsNot Nothing Then
                    p.SetValue(result, Fit(kv.Value, p.PropertyType))
                ElseIf p IsNot Nothing AndAlso p.CanWrite Then
                    p.SetValue(instance, Fit(kv.Value, p.PropertyType))
                End If
            Next
            Return If(result, instance)
        End If
        Try
            If o Is Nothing Then Return If(target.IsValueType, Activator.CreateInstance(target), Nothing)
            If target Is GetType(String) Then Return System.Convert.ToString(o, CultureInfo.InvariantCulture)
            Return System.Convert.ChangeType(o, target, CultureInfo.InvariantCulture)
        Catch ex As Exception
            ' This stub returns the type's default for a value that cannot be converted, where
            ' XML-RPC.NET raises a type-mismatch exception.
            Return If(target.IsValueType, Activator.CreateInstance(target), Nothing)
        End Try
    End Function

End Module
