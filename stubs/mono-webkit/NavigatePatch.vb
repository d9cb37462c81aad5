' Stand-in plumbing for the browser engine: Mono's System.Windows.Forms.WebBrowser.Navigate overloads
' that take a body and headers drop both and only call INavigation.Go(url). A Lib.Harmony prefix on
' those two overloads keeps the body and headers for the Go that the overload makes (synchronously,
' on the same thread), and a finalizer clears them, so a plain Navigate stays a GET.
Imports System.Reflection
Imports HarmonyLib

Namespace Mono.WebKit
    Friend NotInheritable Class NavigatePatch
        <ThreadStatic> Friend Shared PostData As Byte()
        <ThreadStatic> Friend Shared Headers As String

        ''' <summary>Patches both overloads; called once, when the engine class is first used.</summary>
        Friend Shared Sub Install()
            Dim harmony As New Harmony("mono-webkit.navigate")
            Dim prefix As New HarmonyMethod(GetType(NavigatePatch).GetMethod("Prefix", BindingFlags.Static Or BindingFlags.NonPublic))
            Dim finalizer As New HarmonyMethod(GetType(NavigatePatch).GetMethod("Finalizer", BindingFlags.Static Or BindingFlags.NonPublic))
            For Each address As Type In {GetType(String), GetType(Uri)}
                Dim navigate As MethodInfo = GetType(System.Windows.Forms.WebBrowser).GetMethod("Navigate", {address, GetType(String), GetType(Byte()), GetType(String)})
                harmony.Patch(navigate, prefix:=prefix, finalizer:=finalizer)
            Next
        End Sub

        ' Harmony binds these parameters by name to the patched method's own parameters.
        Private Shared Sub Prefix(ByVal postData As Byte(), ByVal additionalHeaders As String)
            NavigatePatch.PostData = postData
            Headers = additionalHeaders
        End Sub

        Private Shared Sub Finalizer()
            PostData = Nothing
            Headers = Nothing
        End Sub
    End Class
End Namespace
