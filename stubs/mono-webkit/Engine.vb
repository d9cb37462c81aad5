' Stand-in for the browser engine that Mono's System.Windows.Forms.WebBrowser loads when
' MONO_BROWSER_ENGINE=webkit (Mono ships none here): the engine's work. It fetches pages over HTTP
' (GET; POST with the body and headers that NavigatePatch hands over), off the UI thread, parses them
' with HtmlAgilityPack and raises LoadFinished back on the UI thread, which Windows Forms turns into
' DocumentCompleted. It draws nothing. It holds the IWebBrowser members Windows Forms calls for the
' program's operations, under the interface's names; WebBrowser hands the calls on to it.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Threading
Imports System.Windows.Forms
Imports Mono.WebBrowser
Imports Mono.WebBrowser.DOM

Namespace Mono.WebKit
    Friend Class Engine
        Implements INavigation

        Private _control As Control
        Private _document As Document
        Private _loadNumber As Integer
        Private _shutdown As Boolean

        Shared Sub New()
            NavigatePatch.Install()
        End Sub

        Public Function Load(ByVal handle As IntPtr, ByVal width As Integer, ByVal height As Integer) As Boolean
            _control = Control.FromHandle(handle)
            Return True
        End Function

        Public Sub Shutdown()
            _shutdown = True
        End Sub

        Public ReadOnly Property Initialized As Boolean
            Get
                Return True
            End Get
        End Property

        Public ReadOnly Property Document As IDocument
            Get
                Return _document
            End Get
        End Property

        Public ReadOnly Property Navigation As INavigation
            Get
                Return Me
            End Get
        End Property

        ' Nothing is drawn, so focus, activation and size changes have nothing to do.
        Public Sub FocusIn(ByVal focus As FocusOption)
        End Sub
        Public Sub FocusOut()
        End Sub
        Public Sub Activate()
        End Sub
        Public Sub Deactivate()
        End Sub
        Public Sub Resize(ByVal width As Integer, ByVal height As Integer)
        End Sub

        ''' <summary>Starts loading the address (a POST when NavigatePatch holds a body for this call)
        ''' on another thread; a newer Go makes an unfinished load's result be dropped.</summary>
        Private Sub INavigation_Go(ByVal url As String) Implements INavigation.Go
            Dim body As Byte() = NavigatePatch.PostData
            Dim headers As String = NavigatePatch.Headers
            Dim number As Integer = Interlocked.Increment(_loadNumber)
            Dim worker As New Thread(Sub() Fetch(number, url, body, headers))
            worker.IsBackground = True
            worker.Start()
        End Sub

        Private Sub Fetch(ByVal number As Integer, ByVal url As String, ByVal body As Byte(), ByVal headers As String)
            Dim finalUrl As String = url
            Dim source As String
            Try
                Dim request As HttpWebRequest = CType(WebRequest.Create(url), HttpWebRequest)
                If body IsNot Nothing Then
                    request.Method = "POST"
                    For Each line As String In If(headers, "").Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
                        Dim colon As Integer = line.IndexOf(":"c)
                        If colon <= 0 Then Continue For
                        Dim name As String = line.Substring(0, colon).Trim()
                        Dim value As String = line.Substring(colon + 1).Trim()
                        If String.Equals(name, "Content-Type", StringComparison.OrdinalIgnoreCase) Then
                            request.ContentType = value
                        Else
                            request.Headers(name) = value
                        End If
                    Next
                    request.ContentLength = body.Length
                    Using stream As Stream = request.GetRequestStream()
                        stream.Write(body, 0, body.Length)
                    End Using
                End If
                Dim response As HttpWebResponse
                Try
                    response = CType(request.GetResponse(), HttpWebResponse)
                Catch ex As WebException
                    ' An HTTP error status still has a page, as in a browser.
                    If ex.Response Is Nothing Then Throw
                    response = CType(ex.Response, HttpWebResponse)
                End Try
                Using response
                    finalUrl = response.ResponseUri.AbsoluteUri
                    source = ReadPage(response)
                End Using
            Catch ex As System.Exception
                source = "<html><head><title>Cannot open page</title></head><body><h1>Cannot open page</h1><p>" & WebUtility.HtmlEncode(url) & "</p><p>" & WebUtility.HtmlEncode(ex.Message) & "</p></body></html>"
            End Try
            Dim absolute As Uri = Nothing
            If Not Uri.TryCreate(finalUrl, UriKind.Absolute, absolute) Then finalUrl = "about:blank"
            Try
                _control.BeginInvoke(New MethodInvoker(Sub() Finish(number, finalUrl, source)))
            Catch ex As System.Exception
                ' The control is gone (closed or disposed): nobody waits for this page.
            End Try
        End Sub

        Private Shared Function ReadPage(ByVal response As HttpWebResponse) As String
            Dim encoding As Encoding = Encoding.UTF8
            If response.ContentType IsNot Nothing AndAlso response.ContentType.IndexOf("charset", StringComparison.OrdinalIgnoreCase) >= 0 Then
                Try
                    encoding = Encoding.GetEncoding(response.CharacterSet)
                Catch ex As ArgumentException
                End Try
            End If
            Using reader As New StreamReader(response.GetResponseStream(), encoding)
                Return reader.ReadToEnd()
            End Using
        End Function

        ''' <summary>Runs on the UI thread: shows the page and raises LoadFinished, unless a newer load
        ''' has started or the browser was shut down.</summary>
        Public Event LoadFinished As LoadFinishedEventHandler

        Private Sub Finish(ByVal number As Integer, ByVal url As String, ByVal source As String)
            If _shutdown OrElse number <> _loadNumber Then Return
            _document = New Document(source, url)
            RaiseEvent LoadFinished(Me, New LoadFinishedEventArgs(url))
        End Sub
        Private ReadOnly Property INavigation_CanGoBack As Boolean Implements INavigation.CanGoBack
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Private ReadOnly Property INavigation_CanGoForward As Boolean Implements INavigation.CanGoForward
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Private ReadOnly Property INavigation_HistoryCount As Integer Implements INavigation.HistoryCount
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Private Function INavigation_Back() As Boolean Implements INavigation.Back
            Throw New NotSupportedException()
        End Function
        Private Function INavigation_Forward() As Boolean Implements INavigation.Forward
            Throw New NotSupportedException()
        End Function
        Private Sub INavigation_Home() Implements INavigation.Home
            Throw New NotSupportedException()
        End Sub
        Private Sub INavigation_Reload() Implements INavigation.Reload
            Throw New NotSupportedException()
        End Sub
        Private Sub INavigation_Reload(ByVal [option] As ReloadOption) Implements INavigation.Reload
            Throw New NotSupportedException()
        End Sub
        Private Sub INavigation_Stop() Implements INavigation.Stop
            Throw New NotSupportedException()
        End Sub
        Private Sub INavigation_Go(ByVal index As Integer) Implements INavigation.Go
            Throw New NotSupportedException()
        End Sub
        Private Sub INavigation_Go(ByVal index As Integer, ByVal relative As Boolean) Implements INavigation.Go
            Throw New NotSupportedException()
        End Sub
        Private Sub INavigation_Go(ByVal url As String, ByVal flags As LoadFlags) Implements INavigation.Go
            Throw New NotSupportedException()
        End Sub
    
    End Class
End Namespace
