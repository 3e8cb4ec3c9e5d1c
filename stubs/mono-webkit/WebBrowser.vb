' Stand-in for a browser engine (a renderer, which is not rebuilt) that Mono's WebBrowser loads
' when MONO_BROWSER_ENGINE=webkit. It draws nothing. Navigation.Go reads the page of a local
' file and raises LoadFinished; the document then gives an element for each id in that page,
' and an element keeps the InnerHTML set on it; Reload reads the page again. Every other call
' does nothing and answers the default of its type. One proxy class plays the browser, its
' navigation, the document and the elements, so that the many members of Mono.WebBrowser's
' interfaces need no code each.

Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Activation
Imports System.Runtime.Remoting.Messaging
Imports System.Runtime.Remoting.Proxies
Imports System.Text.RegularExpressions
Imports Mono.WebBrowser
Imports Mono.WebBrowser.DOM

Namespace Mono.WebKit

    ''' <summary>
    ''' The type that Mono creates; its attribute hands back a proxy of IWebBrowser in its place
    ''' (a Visual Basic class can't implement IWebBrowser: some of its events return a value).
    ''' </summary>
    <EnginePart>
    Public Class WebBrowser
        Inherits ContextBoundObject
    End Class

    <AttributeUsage(AttributeTargets.Class)>
    Public Class EnginePartAttribute
        Inherits ProxyAttribute

        Public Overrides Function CreateInstance(serverType As Type) As MarshalByRefObject
            Return CType(New EnginePart(GetType(IWebBrowser)).GetTransparentProxy(), MarshalByRefObject)
        End Function
    End Class

    Friend Class EnginePart
        Inherits RealProxy

        Private Navigation As EnginePart
        Private Document As EnginePart
        Private Browser As EnginePart
        Private LoadFinished As [Delegate]
        Private Url As String
        Private ReadOnly Elements As New Dictionary(Of String, EnginePart)
        Private InnerHtml As String = ""

        Public Sub New(partType As Type)
            MyBase.New(partType)
        End Sub

        Public Overrides Function Invoke(msg As IMessage) As IMessage
            If TypeOf msg Is IConstructionCallMessage Then
                Return Services.EnterpriseServicesHelper.CreateConstructionReturnMessage(CType(msg, IConstructionCallMessage), CType(GetTransparentProxy(), MarshalByRefObject))
            End If
            Dim request As IMethodCallMessage = CType(msg, IMethodCallMessage)
            Return New ReturnMessage(Answer(request), Nothing, 0, request.LogicalCallContext, request)
        End Function

        Private Function Answer(request As IMethodCallMessage) As Object
            Select Case request.MethodName
                Case "Load", "get_Initialized"
                    Return True
                Case "get_Navigation"
                    If Navigation Is Nothing Then Navigation = New EnginePart(GetType(INavigation)) With {.Browser = Me}
                    Return Navigation.GetTransparentProxy()
                Case "get_Document"
                    Return Document?.GetTransparentProxy()
                Case "add_LoadFinished"
                    LoadFinished = [Delegate].Combine(LoadFinished, CType(request.Args(0), [Delegate]))
                Case "remove_LoadFinished"
                    LoadFinished = [Delegate].Remove(LoadFinished, CType(request.Args(0), [Delegate]))
                Case "Go"
                    If TypeOf request.Args(0) Is String Then Browser.Load(CStr(request.Args(0)))
                Case "Reload"
                    If Browser.Url IsNot Nothing Then Browser.Load(Browser.Url)
                Case "GetElementById"
                    Dim element As EnginePart = Nothing
                    If Elements.TryGetValue(CStr(request.Args(0)), element) Then Return element.GetTransparentProxy()
                    Return Nothing
                Case "get_InnerHTML"
                    Return InnerHtml
                Case "set_InnerHTML"
                    InnerHtml = CStr(request.Args(0))
            End Select
            Dim returnType As Type = CType(request.MethodBase, Reflection.MethodInfo).ReturnType
            If returnType.IsValueType AndAlso returnType IsNot GetType(Void) Then Return Activator.CreateInstance(returnType)
            Return Nothing
        End Function

        ''' <summary>Reads a local page; any other address is not fetched and loads nothing.</summary>
        Private Sub Load(url As String)
            Dim file As String = If(url.StartsWith("file:", StringComparison.OrdinalIgnoreCase), New Uri(url).LocalPath, url)
            If Not IO.File.Exists(file) Then Exit Sub
            Me.Url = url
            Document = New EnginePart(GetType(IDocument))
            For Each id As Match In Regex.Matches(IO.File.ReadAllText(file), "\bid\s*=\s*['""]([^'""]+)['""]", RegexOptions.IgnoreCase)
                Document.Elements(id.Groups(1).Value) = New EnginePart(GetType(IElement))
            Next
            LoadFinished?.DynamicInvoke(GetTransparentProxy(), New LoadFinishedEventArgs(url))
        End Sub

    End Class

End Namespace
