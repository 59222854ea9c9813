' Stand-in for the browser engine that Mono's WebBrowser control lacks. It is no renderer: nothing
' is drawn. Mono loads it when MONO_BROWSER_ENGINE=webkit: it creates Mono.WebKit.WebBrowser from
' the assembly mono-webkit and uses it as a Mono.WebBrowser.IWebBrowser. Go fetches the page
' through the http_proxy setting, reads its <title>, keeps the history, and raises LoadStarted,
' LoadCommited and LoadFinished with the address; Back and Forward move through the history the
' same way, and Reload shows the current page again. Members that the WinForms control never
' calls stay empty.
Imports System.Collections.Generic
Imports System.Net
Imports System.Reflection
Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Activation
Imports System.Runtime.Remoting.Messaging
Imports System.Runtime.Remoting.Proxies
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.WebBrowser
Imports Mono.WebBrowser.DOM

Namespace Mono.WebKit
    ''' <summary>
    ''' Visual Basic cannot declare IWebBrowser's CreateNewWindow event (its delegate returns a
    ''' value), so this class is created as a proxy: Engine does the work, and a member that Engine
    ''' does not have answers its type's default.
    ''' </summary>
    <Dispatch>
    Public Class WebBrowser
        Inherits ContextBoundObject
    End Class

    <AttributeUsage(AttributeTargets.Class)>
    Friend Class DispatchAttribute
        Inherits ProxyAttribute

        Public Overrides Function CreateInstance(ByVal serverType As Type) As MarshalByRefObject
            Return CType(New Dispatcher(New Engine(), serverType).GetTransparentProxy(), MarshalByRefObject)
        End Function
    End Class

    ''' <summary>Hands each call to the target's method of the same name and parameters.</summary>
    Friend Class Dispatcher
        Inherits RealProxy
        Implements IRemotingTypeInfo

        Private ReadOnly target As Object

        Public Sub New(ByVal target As Object, ByVal type As Type)
            MyBase.New(type)
            Me.target = target
        End Sub

        Public Function CanCastTo(ByVal fromType As Type, ByVal o As Object) As Boolean Implements IRemotingTypeInfo.CanCastTo
            Return fromType Is GetType(IWebBrowser) OrElse fromType Is GetType(INavigation) OrElse fromType.IsAssignableFrom(GetProxiedType())
        End Function

        Public Property TypeName As String Implements IRemotingTypeInfo.TypeName

        Public Overrides Function Invoke(ByVal message As IMessage) As IMessage
            If TypeOf message Is IConstructionCallMessage Then
                Return Services.EnterpriseServicesHelper.CreateConstructionReturnMessage(CType(message, IConstructionCallMessage), CType(GetTransparentProxy(), MarshalByRefObject))
            End If
            Dim methodCall As IMethodCallMessage = CType(message, IMethodCallMessage)
            Dim called As MethodInfo = CType(methodCall.MethodBase, MethodInfo)
            Dim method As MethodInfo = target.GetType().GetMethod(methodCall.MethodName, CType(methodCall.MethodSignature, Type()))
            Dim result As Object = Nothing
            If method IsNot Nothing Then
                result = method.Invoke(target, methodCall.Args)
            ElseIf called.ReturnType.IsValueType AndAlso called.ReturnType IsNot GetType(Void) Then
                result = Activator.CreateInstance(called.ReturnType)
            End If
            If result Is target Then result = GetTransparentProxy()
            Return New ReturnMessage(result, Nothing, 0, methodCall.LogicalCallContext, methodCall)
        End Function
    End Class

    ''' <summary>The engine's work, under the names of the IWebBrowser and INavigation members.</summary>
    Friend Class Engine
        Private handle As IntPtr
        Private ReadOnly history As New List(Of String)
        Private current As Integer = -1
        Private shown As IDocument
        Private started As LoadStartedEventHandler
        Private commited As LoadCommitedEventHandler
        Private finished As LoadFinishedEventHandler

        Public Function Load(ByVal handle As IntPtr, ByVal width As Integer, ByVal height As Integer) As Boolean
            Me.handle = handle
            Return True
        End Function

        Public Function get_Document() As IDocument
            Return shown
        End Function

        Public Function get_Navigation() As Engine
            Return Me
        End Function

        Public Sub add_LoadStarted(ByVal value As LoadStartedEventHandler)
            started = CType([Delegate].Combine(started, value), LoadStartedEventHandler)
        End Sub

        Public Sub add_LoadCommited(ByVal value As LoadCommitedEventHandler)
            commited = CType([Delegate].Combine(commited, value), LoadCommitedEventHandler)
        End Sub

        Public Sub add_LoadFinished(ByVal value As LoadFinishedEventHandler)
            finished = CType([Delegate].Combine(finished, value), LoadFinishedEventHandler)
        End Sub

        Public Sub Go(ByVal url As String)
            history.RemoveRange(current + 1, history.Count - current - 1)
            history.Add(url)
            current += 1
            Show(url)
        End Sub

        Public Function Back() As Boolean
            If Not get_CanGoBack() Then Return False
            current -= 1
            Show(history(current))
            Return True
        End Function

        Public Function Forward() As Boolean
            If Not get_CanGoForward() Then Return False
            current += 1
            Show(history(current))
            Return True
        End Function

        ''' <summary>The control reloads on Refresh, which Mono calls when a modal dialog disables
        ''' the form.</summary>
        Public Sub Reload(ByVal opt As ReloadOption)
            If current >= 0 Then Show(history(current))
        End Sub

        Public Function get_CanGoBack() As Boolean
            Return current > 0
        End Function

        Public Function get_CanGoForward() As Boolean
            Return current < history.Count - 1
        End Function

        Private Sub Show(ByVal url As String)
            started?.Invoke(Me, New LoadStartedEventArgs(url, ""))
            Dim html As String = ""
            Try
                Using client As New WebClient()
                    client.Encoding = Encoding.UTF8
                    html = client.DownloadString(url)
                End Using
            Catch ex As WebException
            End Try
            Dim title As String = WebUtility.HtmlDecode(Regex.Match(html, "<title>(.*?)</title>", RegexOptions.IgnoreCase Or RegexOptions.Singleline).Groups(1).Value)
            shown = CType(New Dispatcher(New Page(title, url), GetType(IDocument)).GetTransparentProxy(), IDocument)
            commited?.Invoke(Me, New LoadCommitedEventArgs(url))
            ' The control's DocumentTitle reads only the document that its Document property made
            ' once the page was ready, and it drops that document when the next load starts. Nothing
            ' in the program reads Document, so the page is marked ready and Document is read here,
            ' before LoadFinished: the title can then be read in the DocumentCompleted handler and
            ' afterwards, until the next page loads.
            Dim host As Windows.Forms.WebBrowser = CType(Windows.Forms.Control.FromHandle(handle), Windows.Forms.WebBrowser)
            GetType(Windows.Forms.WebBrowserBase).GetField("documentReady", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(host, True)
            Dim ready As Windows.Forms.HtmlDocument = host.Document
            finished?.Invoke(Me, New LoadFinishedEventArgs(url))
        End Sub
    End Class

    ''' <summary>One loaded page, as its IDocument: it answers its Title and Url.</summary>
    Friend Class Page
        Private ReadOnly title As String
        Private ReadOnly url As String

        Public Sub New(ByVal title As String, ByVal url As String)
            Me.title = title
            Me.url = url
        End Sub

        Public Function get_Title() As String
            Return title
        End Function

        Public Function get_Url() As String
            Return url
        End Function
    End Class
End Namespace
