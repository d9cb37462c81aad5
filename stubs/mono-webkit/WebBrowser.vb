' Stand-in for the browser engine class that Mono's Mono.WebBrowser.Manager creates when
' MONO_BROWSER_ENGINE=webkit: Assembly.LoadWithPartialName("mono-webkit").CreateInstance(
' "Mono.WebKit.WebBrowser"), cast to Mono.WebBrowser.IWebBrowser.
' Visual Basic cannot implement IWebBrowser directly: its CreateNewWindow event has a delegate type
' with a return value, which VB events cannot have. So creating this class (a ContextBoundObject
' with a ProxyAttribute) gives a proxy of IWebBrowser that hands each call on to the Engine member
' of the same name and parameters. Subscribing to an event the engine never raises does nothing; any
' other member the engine does not have throws NotSupportedException.
Imports System.Reflection
Imports System.Runtime.Remoting.Activation
Imports System.Runtime.Remoting.Messaging
Imports System.Runtime.Remoting.Proxies
Imports System.Runtime.Remoting.Services
Imports Mono.WebBrowser

Namespace Mono.WebKit
    <WebBrowser.EngineProxy>
    Public Class WebBrowser
        Inherits ContextBoundObject

        <AttributeUsage(AttributeTargets.Class)>
        Friend NotInheritable Class EngineProxyAttribute
            Inherits ProxyAttribute

            Public Overrides Function CreateInstance(ByVal serverType As Type) As MarshalByRefObject
                Return CType(New EngineProxy().GetTransparentProxy(), MarshalByRefObject)
            End Function
        End Class

        Private NotInheritable Class EngineProxy
            Inherits RealProxy

            Private ReadOnly _engine As New Engine()

            Friend Sub New()
                ' Proxies of the interface itself: Mono calls the members of a proxied ContextBoundObject
                ' type directly, not through Invoke, on a thread without a context (the finalizer's).
                MyBase.New(GetType(IWebBrowser))
            End Sub

            Public Overrides Function Invoke(ByVal msg As IMessage) As IMessage
                Dim construction As IConstructionCallMessage = TryCast(msg, IConstructionCallMessage)
                If construction IsNot Nothing Then
                    Return EnterpriseServicesHelper.CreateConstructionReturnMessage(construction, CType(GetTransparentProxy(), MarshalByRefObject))
                End If
                Dim [call] As IMethodCallMessage = CType(msg, IMethodCallMessage)
                Dim target As MethodInfo = GetType(Engine).GetMethod([call].MethodName, BindingFlags.Public Or BindingFlags.Instance, Nothing, CType([call].MethodSignature, Type()), Nothing)
                If target Is Nothing Then
                    If [call].MethodName.StartsWith("add_") OrElse [call].MethodName.StartsWith("remove_") Then
                        Return New ReturnMessage(Nothing, Nothing, 0, [call].LogicalCallContext, [call])
                    End If
                    Return New ReturnMessage(New NotSupportedException([call].MethodName), [call])
                End If
                Try
                    Return New ReturnMessage(target.Invoke(_engine, [call].Args), Nothing, 0, [call].LogicalCallContext, [call])
                Catch ex As TargetInvocationException
                    Return New ReturnMessage(ex.InnerException, [call])
                End Try
            End Function
        End Class
    End Class
End Namespace
