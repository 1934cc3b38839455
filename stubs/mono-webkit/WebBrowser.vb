' Stand-in browser engine, not a real browser: Debian's Mono has no engine for the WebBrowser
' control, and loads this assembly in its place with MONO_BROWSER_ENGINE=webkit. It renders
' nothing. Going to an address raises LoadStarted (so the control raises Navigating) and then
' saves the file at that address, through the proxy that http_proxy names, into the current
' folder under its last path segment; a failed download is written to standard error.
Namespace Mono.WebKit

    ' Visual Basic can't declare IWebBrowser.CreateNewWindow, whose delegate returns a value, so
    ' the engine is a remoting proxy: Mono creates this class and is handed the Engine's proxy.
    <Engine()> _
    Public Class WebBrowser
        Inherits System.ContextBoundObject
    End Class

    Public Class EngineAttribute
        Inherits ProxyAttribute

        Public Overrides Function CreateInstance(ByVal serverType As System.Type) As System.MarshalByRefObject
            Return DirectCast(New Engine().GetTransparentProxy(), System.MarshalByRefObject)
        End Function
    End Class

    ' Answers the calls of IWebBrowser and of INavigation, which the engine is its own.
    Public Class Engine
        Inherits RealProxy
        Implements IRemotingTypeInfo

        Private loadStarted As LoadStartedEventHandler

        Public Sub New()
            MyBase.New(GetType(IWebBrowser))
        End Sub

        Public Overrides Function Invoke(ByVal msg As IMessage) As IMessage
            If TypeOf msg Is IConstructionCallMessage Then Return System.Runtime.Remoting.Services.EnterpriseServicesHelper.CreateConstructionReturnMessage(msg, GetTransparentProxy())
            Dim c As IMethodCallMessage = msg
            Dim returnType As System.Type = DirectCast(c.MethodBase, System.Reflection.MethodInfo).ReturnType
            Dim result As Object = Nothing
            If returnType.IsValueType AndAlso returnType IsNot GetType(System.Void) Then result = System.Activator.CreateInstance(returnType)
            Select Case c.MethodName
                Case "Load", "get_Initialized"
                    result = True
                Case "get_Navigation"
                    result = GetTransparentProxy()
                Case "add_LoadStarted"
                    loadStarted = System.Delegate.Combine(loadStarted, c.Args(0))
                Case "remove_LoadStarted"
                    loadStarted = System.Delegate.Remove(loadStarted, c.Args(0))
                Case "Go"
                    If TypeOf c.Args(0) Is String Then Go(c.Args(0))
            End Select
            Return New ReturnMessage(result, Nothing, 0, c.LogicalCallContext, c)
        End Function

        Private Sub Go(ByVal url As String)
            Dim e As New LoadStartedEventArgs(url, "")
            If loadStarted IsNot Nothing Then loadStarted(GetTransparentProxy(), e)
            If e.Cancel Then Return
            Try
                Using client As New System.Net.WebClient
                    client.DownloadFile(url, System.IO.Path.GetFileName(New System.Uri(url).AbsolutePath))
                End Using
            Catch ex As System.Exception
                System.Console.Error.WriteLine("Download of " & url & " failed: " & ex.Message)
            End Try
        End Sub

        Public Function CanCastTo(ByVal fromType As System.Type, ByVal o As Object) As Boolean Implements IRemotingTypeInfo.CanCastTo
            Return fromType Is GetType(IWebBrowser) OrElse fromType Is GetType(INavigation)
        End Function

        Public Property TypeName() As String Implements IRemotingTypeInfo.TypeName
            Get
                Return GetType(WebBrowser).FullName
            End Get
            Set(ByVal value As String)
            End Set
        End Property
    End Class
End Namespace
