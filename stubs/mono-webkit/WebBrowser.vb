Imports System.Reflection
Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Activation
Imports System.Runtime.Remoting.Messaging
Imports System.Runtime.Remoting.Proxies
Imports System.Runtime.Remoting.Services
Imports System.Threading
Imports Mono.WebBrowser

Namespace Mono.WebKit

    ''' <summary>
    ''' Stand-in browser engine; it is not WebKit. Mono's System.Windows.Forms.WebBrowser creates
    ''' Mono.WebKit.WebBrowser from the assembly named mono-webkit when MONO_BROWSER_ENGINE=webkit,
    ''' and each one comes out as an Engine (see EngineAttribute).
    ''' </summary>
    <Engine>
    Public Class WebBrowser
        Inherits ContextBoundObject
    End Class

    ''' <summary>Creates each WebBrowser as an Engine's proxy.</summary>
    <AttributeUsage(AttributeTargets.Class)>
    Public Class EngineAttribute
        Inherits ProxyAttribute

        Public Overrides Function CreateInstance(serverType As Type) As MarshalByRefObject
            Return CType(New Engine(serverType).GetTransparentProxy(), MarshalByRefObject)
        End Function
    End Class

    ''' <summary>
    ''' The engine, answering as IWebBrowser, INavigation, IWindow and IDocument by member name (one
    ''' proxy, as Visual Basic cannot declare IWebBrowser's CreateNewWindow event). It renders and
    ''' fetches nothing: it keeps the history of the addresses it is sent to and, for each load,
    ''' raises with that address the events that Mono's WebBrowser turns into Navigating, Navigated,
    ''' StatusText, EncryptionLevel and DocumentCompleted. A load finishes once the caller is back
    ''' in the message loop; until then Url is still the last finished page's address, as in a
    ''' browser. Members it does not know give their type's default.
    ''' </summary>
    Public Class Engine
        Inherits RealProxy
        Implements IRemotingTypeInfo

        Private ReadOnly history As New List(Of String)
        Private current As Integer = -1
        Private pending As String
        Private shown As String
        Private context As SynchronizationContext
        Private offline As Boolean
        Private ReadOnly handlers As New Dictionary(Of String, [Delegate])

        Public Sub New(type As Type)
            MyBase.New(type)
        End Sub

        Public Property TypeName As String Implements IRemotingTypeInfo.TypeName

        Public Function CanCastTo(fromType As Type, o As Object) As Boolean Implements IRemotingTypeInfo.CanCastTo
            Return True
        End Function

        Public Overrides Function Invoke(message As IMessage) As IMessage
            If TypeOf message Is IConstructionCallMessage Then Return EnterpriseServicesHelper.CreateConstructionReturnMessage(CType(message, IConstructionCallMessage), CType(GetTransparentProxy(), MarshalByRefObject))
            Dim [call] = CType(message, IMethodCallMessage)
            Dim method = CType([call].MethodBase, MethodInfo)
            Dim args = [call].InArgs
            Dim result As Object = Nothing
            Select Case method.Name
                Case "Load" : context = SynchronizationContext.Current : result = True
                Case "get_Initialized" : result = True
                Case "get_Navigation", "get_Window", "get_Document", "get_Parent", "get_Top" : result = GetTransparentProxy()
                Case "get_Url" : result = shown
                Case "get_CanGoBack" : result = current > 0
                Case "get_CanGoForward" : result = current < history.Count - 1
                Case "get_HistoryCount" : result = history.Count
                Case "Back" : result = Move(current - 1)
                Case "Forward" : result = Move(current + 1)
                Case "Reload" : Move(current)
                Case "Stop" : pending = Nothing
                Case "Home" : Go("about:blank")
                Case "Go"
                    If method.GetParameters()(0).ParameterType Is GetType(String) Then Go(CStr(args(0))) Else Move(CInt(args(0)) + If(args.Length > 1 AndAlso CBool(args(1)), current, 0))
                Case "Open"
                    ' A page's request for a new window: the status shows the address and the host
                    ' is asked; this engine has no second window to open.
                    Raise("StatusChanged", New StatusChangedEventArgs(CStr(args(0)), 0))
                    Raise("CreateNewWindow", New CreateNewWindowEventArgs(False))
                Case "get_Offline" : result = offline
                Case "set_Offline" : offline = CBool(args(0))
                Case "Equals" : result = args(0) Is GetTransparentProxy()
                Case Else
                    If method.Name.StartsWith("add_") Then
                        handlers(method.Name.Substring(4)) = [Delegate].Combine(Handler(method.Name.Substring(4)), CType(args(0), [Delegate]))
                    ElseIf method.Name.StartsWith("remove_") Then
                        handlers(method.Name.Substring(7)) = [Delegate].Remove(Handler(method.Name.Substring(7)), CType(args(0), [Delegate]))
                    ElseIf method.ReturnType.IsValueType AndAlso method.ReturnType IsNot GetType(Void) Then
                        result = Activator.CreateInstance(method.ReturnType)
                    End If
            End Select
            Return New ReturnMessage(result, Nothing, 0, [call].LogicalCallContext, [call])
        End Function

        Private Function Handler(name As String) As [Delegate]
            Dim found As [Delegate] = Nothing
            handlers.TryGetValue(name, found)
            Return found
        End Function

        Private Sub Raise(name As String, e As EventArgs)
            Dim found = Handler(name)
            If found IsNot Nothing Then found.DynamicInvoke(GetTransparentProxy(), e)
        End Sub

        ''' <summary>
        ''' Records the address as the newest history entry, dropping those ahead of the current
        ''' one, and loads it. As a browser's address bar does, an address without a scheme is
        ''' taken as http, a rooted path as a file, and what is no address at all (Nothing too)
        ''' gives a blank page.
        ''' </summary>
        Private Sub Go(url As String)
            Dim target As Uri = Nothing
            url = If(url, "")
            If url.Contains("://") OrElse url.StartsWith("about:") OrElse IO.Path.IsPathRooted(url) Then
                Uri.TryCreate(url, UriKind.Absolute, target)
            Else
                Uri.TryCreate("http://" & url, UriKind.Absolute, target)
            End If
            history.RemoveRange(current + 1, history.Count - current - 1)
            history.Add(If(target Is Nothing, "about:blank", target.AbsoluteUri))
            Move(history.Count - 1)
        End Sub

        ''' <summary>Loads the history entry at index; False when there is none.</summary>
        Private Function Move(index As Integer) As Boolean
            If index < 0 OrElse index >= history.Count Then Return False
            current = index
            pending = history(index)
            If context Is Nothing Then Finish(pending) Else context.Post(AddressOf Finish, pending)
            Return True
        End Function

        ''' <summary>Finishes a load unless it was stopped or another load has begun since.</summary>
        Private Sub Finish(state As Object)
            Dim address = CStr(state)
            If address <> pending Then Return
            pending = Nothing
            shown = address
            Raise("LoadStarted", New LoadStartedEventArgs(address, ""))
            Raise("LoadCommited", New LoadCommitedEventArgs(address))
            Raise("StatusChanged", New StatusChangedEventArgs(address, 0))
            Raise("SecurityChanged", New SecurityChangedEventArgs(If(address.StartsWith("https:"), SecurityLevel.Secure, SecurityLevel.Insecure)))
            Raise("LoadFinished", New LoadFinishedEventArgs(address))
        End Sub

    End Class

End Namespace
