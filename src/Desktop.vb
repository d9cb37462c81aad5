''' <summary>
''' Opens an address in the desktop's browser. Mono on Linux runs the address itself as a program
''' in Process.Start(url), so there it goes to the desktop's opener (xdg-open).
''' </summary>
Public Module Desktop
    Public Sub OpenURL(ByVal url As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", url) Else Process.Start(url)
    End Sub
End Module
