' Stand-in for the browser engine of Mono's WebBrowser control, which has none on this machine (its
' Gecko glue is not packaged), so a page never finishes loading. Mono's control loads the assembly
' mono-webkit and creates Mono.WebKit.WebBrowser when MONO_BROWSER_ENGINE=webkit. This is no browser: it
' fetches a page with HttpWebRequest (through http_proxy), finds the page's elements and forms, lets the
' control set their values, and posts the first form when a script asks for submit(). Visual Basic
' cannot implement Mono.WebBrowser.IWebBrowser (BC31084), so each object the control sees is the
' transparent proxy of a RealProxy that answers the calls by name; a call it does not name returns
' Nothing or the return type's default.
Imports System.IO
Imports System.Net
Imports System.Reflection
Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Services
Imports System.Runtime.Remoting.Activation
Imports System.Runtime.Remoting.Messaging
Imports System.Runtime.Remoting.Proxies
Imports System.Text.RegularExpressions
Imports Engine = Mono.WebBrowser

Namespace Mono.WebKit
    ''' <summary>The class the control creates by name; its ProxyAttribute hands back the engine instead.</summary>
    <EngineProxy>
    Public Class WebBrowser
        Inherits ContextBoundObject
    End Class

    <AttributeUsage(AttributeTargets.Class)>
    Public Class EngineProxyAttribute
        Inherits ProxyAttribute

        Public Overrides Function CreateInstance(serverType As Type) As MarshalByRefObject
            Return New Browser().Proxy
        End Function
    End Class

    ''' <summary>
    ''' A transparent proxy over a plain MarshalByRefObject that casts to any type and hands each call,
    ''' by name and arguments, to a function.
    ''' </summary>
    Friend Class Answering
        Inherits RealProxy
        Implements IRemotingTypeInfo

        Private ReadOnly Answer As Func(Of String, Object(), Object)

        Friend Shared Function Create(answer As Func(Of String, Object(), Object)) As MarshalByRefObject
            Return CType(New Answering(answer).GetTransparentProxy(), MarshalByRefObject)
        End Function

        Private Sub New(answer As Func(Of String, Object(), Object))
            MyBase.New(GetType(MarshalByRefObject))
            Me.Answer = answer
        End Sub

        Public Overrides Function Invoke(message As IMessage) As IMessage
            ' The control's "new Mono.WebKit.WebBrowser()" reaches the proxy as a construction call.
            If TypeOf message Is IConstructionCallMessage Then
                Return EnterpriseServicesHelper.CreateConstructionReturnMessage(CType(message, IConstructionCallMessage), CType(GetTransparentProxy(), MarshalByRefObject))
            End If
            Dim [call] = CType(message, IMethodCallMessage)
            Dim result = Answer([call].MethodName, [call].Args)
            Dim method = TryCast([call].MethodBase, MethodInfo)
            If result Is Nothing AndAlso method IsNot Nothing AndAlso method.ReturnType.IsValueType AndAlso method.ReturnType IsNot GetType(Void) Then
                result = Activator.CreateInstance(method.ReturnType)
            End If
            Return New ReturnMessage(result, Nothing, 0, [call].LogicalCallContext, [call])
        End Function

        Public Function CanCastTo(fromType As Type, o As Object) As Boolean Implements IRemotingTypeInfo.CanCastTo
            Return True
        End Function

        Public Property TypeName As String Implements IRemotingTypeInfo.TypeName
    End Class

    ''' <summary>The engine: Load, Navigation (whose Go loads a page and raises the load events), Document.</summary>
    Friend Class Browser
        Friend ReadOnly Proxy As MarshalByRefObject
        Private ReadOnly Navigation As MarshalByRefObject
        Private ReadOnly Handlers As New Dictionary(Of String, [Delegate])
        Private Page As Page

        Friend Sub New()
            Proxy = Answering.Create(AddressOf Answer)
            Navigation = Answering.Create(AddressOf Navigate)
        End Sub

        Private Function Answer(name As String, args As Object()) As Object
            Select Case name
                Case "Load"
                    Return True
                Case "get_Navigation"
                    Return Navigation
                Case "get_Document"
                    Return Page?.Document
            End Select
            If name.StartsWith("add_") Then
                Dim handler As [Delegate] = Nothing
                Handlers.TryGetValue(name.Substring(4), handler)
                Handlers(name.Substring(4)) = [Delegate].Combine(handler, CType(args(0), [Delegate]))
            End If
            Return Nothing
        End Function

        Private Function Navigate(name As String, args As Object()) As Object
            If name = "Go" Then
                Dim address = CStr(args(0))
                Raise("LoadStarted", New Engine.LoadStartedEventArgs(address, ""))
                Page = New Page(New Uri(address))
                Raise("LoadCommited", New Engine.LoadCommitedEventArgs(address))
                Raise("LoadFinished", New Engine.LoadFinishedEventArgs(address))
            End If
            Return Nothing
        End Function

        Private Sub Raise(eventName As String, args As EventArgs)
            Dim handler As [Delegate] = Nothing
            If Handlers.TryGetValue(eventName, handler) Then handler.DynamicInvoke(Proxy, args)
        End Sub
    End Class

    ''' <summary>
    ''' A loaded page: its tags with their attributes, which form each stands in, and the document that
    ''' finds them. A page that cannot be fetched loads empty, as a browser shows an error page.
    ''' </summary>
    Friend Class Page
        Friend ReadOnly Document As MarshalByRefObject
        Private ReadOnly Address As Uri
        Private ReadOnly Tags As New List(Of Tag)

        Friend Sub New(address As Uri)
            Me.Address = address
            Document = Answering.Create(AddressOf Answer)
            Dim html = ""
            Try
                Using response = WebRequest.Create(address).GetResponse(), reader As New StreamReader(response.GetResponseStream())
                    html = reader.ReadToEnd()
                End Using
            Catch ex As WebException
            End Try
            Dim form As Tag = Nothing
            For Each match As Match In Regex.Matches(html, "<(/?\w+)([^>]*)>(?:([^<]*)</textarea>)?", RegexOptions.IgnoreCase)
                Dim name = match.Groups(1).Value.ToLowerInvariant()
                If name = "/form" Then form = Nothing
                If name.StartsWith("/") Then Continue For
                Dim tag As New Tag(Me, name, form)
                For Each attribute As Match In Regex.Matches(match.Groups(2).Value, "([\w-]+)\s*=\s*""([^""]*)""")
                    tag.Attributes(attribute.Groups(1).Value.ToLowerInvariant()) = WebUtility.HtmlDecode(attribute.Groups(2).Value)
                Next
                If name = "textarea" Then tag.Attributes("value") = WebUtility.HtmlDecode(match.Groups(3).Value)
                If name = "form" Then form = tag
                Tags.Add(tag)
            Next
        End Sub

        Private Function Answer(name As String, args As Object()) As Object
            Select Case name
                Case "GetElementById"
                    Return Tags.FirstOrDefault(Function(tag) tag.Attribute("id") = CStr(args(0)))?.Element
                Case "get_Forms"
                    Dim forms = Tags.Where(Function(tag) tag.Name = "form").Select(Function(tag) tag.Element).ToList()
                    Return Answering.Create(Function(member, memberArgs) If(member = "GetEnumerator", forms.GetEnumerator(), Nothing))
                Case "InvokeScript"
                    If CStr(args(0)).Contains("submit()") Then Submit(Tags.FirstOrDefault(Function(tag) tag.Name = "form"))
            End Select
            Return Nothing
        End Function

        ''' <summary>Posts the form's named fields, form-encoded, to its action resolved against the page.</summary>
        Private Sub Submit(form As Tag)
            If form Is Nothing Then Return
            Dim fields = Tags.Where(Function(tag) tag.Form Is form AndAlso tag.Attribute("name") <> "" AndAlso
                Not {"submit", "button", "reset"}.Contains(tag.Attribute("type"))).
                Select(Function(tag) WebUtility.UrlEncode(tag.Attribute("name")) & "=" & WebUtility.UrlEncode(tag.Attribute("value")))
            Dim body = Text.Encoding.UTF8.GetBytes(String.Join("&", fields))
            Dim request = WebRequest.Create(New Uri(Address, form.Attribute("action")))
            request.Method = "POST"
            request.ContentType = "application/x-www-form-urlencoded"
            Using stream = request.GetRequestStream()
                stream.Write(body, 0, body.Length)
            End Using
            request.GetResponse().Close()
        End Sub
    End Class

    ''' <summary>A tag of the page; its element answers SetAttribute and Owner.</summary>
    Friend Class Tag
        Friend ReadOnly Name As String
        Friend ReadOnly Form As Tag
        Friend ReadOnly Attributes As New Dictionary(Of String, String)
        Friend ReadOnly Element As MarshalByRefObject

        Friend Sub New(page As Page, name As String, form As Tag)
            Me.Name = name
            Me.Form = form
            Element = Answering.Create(
                Function(member, args)
                    Select Case member
                        Case "SetAttribute"
                            Attributes(CStr(args(0)).ToLowerInvariant()) = CStr(args(1))
                        Case "get_Owner"
                            Return page.Document
                    End Select
                    Return Nothing
                End Function)
        End Sub

        Friend Function Attribute(attributeName As String) As String
            Dim value As String = Nothing
            Return If(Attributes.TryGetValue(attributeName.ToLowerInvariant(), value), value, "")
        End Function
    End Class
End Namespace
