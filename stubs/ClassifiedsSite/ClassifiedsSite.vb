' Stand-in for the classifieds site that Poster posts ads to: a small HTTP server on localhost that
' serves <region path>cgi-bin/add_posting.pl (posting form, preview, confirm) and
' cgi-bin/search.pl?ref=N, keeping the posted ads in memory while it runs.
Imports System.Collections.Generic
Imports System.Configuration
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading

Module SiteServer
    Private Class PostedAd
        Public RefNumber As Integer
        Public RegionPath As String
        Public Category As String
        Public Title As String
        Public Description As String
        Public Details As String
    End Class

    Private Const AddPosting As String = "cgi-bin/add_posting.pl"
    Private Const Search As String = "cgi-bin/search.pl"
    Private ReadOnly _ads As New List(Of PostedAd)
    Private _nextRef As Integer = 1001

    Private ReadOnly TextFields As String() = {"first_name", "last_name", "user_email", "password",
        "user_phone", "sms_me", "skype_id", "contact_email", "other_contactable", "title", "location",
        "postcode", "day", "month", "year", "day_end", "month_end", "year_end", "price", "youtube_url", "age"}
    Private ReadOnly CheckFields As String() = {"agency", "anti_spam", "anonymous_email", "couples"}
    Private ReadOnly SelectFields As String() = {"house_type", "num_bedrooms", "contract_type", "room_type", "price_frequency"}
    Private ReadOnly Required As String() = {"title", "description", "user_email", "password"}

    Sub Main()
        Dim port As String = ConfigurationManager.AppSettings("port")
        If String.IsNullOrEmpty(port) Then port = "8642"
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://localhost:" & port & "/")
        listener.Start()
        Console.WriteLine("ClassifiedsSite listening on http://localhost:" & port & "/")
        Do
            Dim ctx As HttpListenerContext = listener.GetContext()
            ThreadPool.QueueUserWorkItem(AddressOf HandleRequest, ctx)
        Loop
    End Sub

    Private Sub HandleRequest(ByVal state As Object)
        Dim ctx As HttpListenerContext = CType(state, HttpListenerContext)
        Dim status As Integer = 200
        Dim html As String
        Try
            Dim path As String = ctx.Request.Url.AbsolutePath
            If path.EndsWith("/" & AddPosting) Then
                Dim region As String = path.Substring(0, path.Length - AddPosting.Length)
                If ctx.Request.HttpMethod = "POST" Then
                    html = HandlePost(region, ReadBody(ctx.Request))
                ElseIf Not String.IsNullOrEmpty(ctx.Request.QueryString("posting_cat")) Then
                    html = PostingForm(ctx.Request.QueryString("posting_cat"))
                Else
                    status = 404 : html = Page("Not found", "<p>No category given (posting_cat).</p>")
                End If
            ElseIf path.EndsWith("/" & Search) Then
                html = SearchPage(ctx.Request.QueryString("ref"))
            Else
                status = 404 : html = Page("Not found", "<p>No page at " & Enc(path) & ".</p>")
            End If
        Catch ex As Exception
            status = 500 : html = Page("Server error", "<p>" & Enc(ex.Message) & "</p>")
        End Try
        Try
            Dim bytes As Byte() = Encoding.UTF8.GetBytes(html)
            ctx.Response.StatusCode = status
            ctx.Response.ContentType = "text/html; charset=utf-8"
            ctx.Response.ContentLength64 = bytes.Length
            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
            ctx.Response.OutputStream.Close()
        Catch ex As Exception
            Console.WriteLine("Response failed: " & ex.Message)
        End Try
    End Sub

    ' A form body (application/x-www-form-urlencoded): name=value pairs joined by &, + for a space,
    ' %XX for UTF-8 bytes. Pairs without a name are skipped.
    Private Function ReadBody(ByVal request As HttpListenerRequest) As Dictionary(Of String, String)
        Dim body As String
        Using reader As New StreamReader(request.InputStream, Encoding.UTF8)
            body = reader.ReadToEnd()
        End Using
        Dim values As New Dictionary(Of String, String)
        For Each piece As String In body.Replace("+", " ").Split("&"c)
            Dim i As Integer = piece.IndexOf("="c)
            If i < 1 Then Continue For
            values(Decode(piece.Substring(0, i))) = Decode(piece.Substring(i + 1))
        Next
        Return values
    End Function

    Private Function Decode(ByVal s As String) As String
        Try
            Return Uri.UnescapeDataString(s)
        Catch ex As Exception
            Return s
        End Try
    End Function

    Private Function Value(ByVal values As Dictionary(Of String, String), ByVal key As String) As String
        If values.ContainsKey(key) Then Return values(key)
        Return ""
    End Function

    Private Function HandlePost(ByVal region As String, ByVal values As Dictionary(Of String, String)) As String
        Dim action As String = Value(values, "action")
        If action <> "preview" AndAlso action <> "confirm" Then
            Return Page("Unknown action", "<p>Unknown action '" & Enc(action) & "'.</p>")
        End If
        Dim missing As New List(Of String)
        For Each name As String In Required
            If Value(values, name).Trim().Length = 0 Then missing.Add(name)
        Next
        If missing.Count > 0 Then
            Return Page("Error", "<p>Sorry, your request could not be submitted. Please fill in: " & Enc(String.Join(", ", missing)) & ".</p>")
        End If
        Dim youtube As String = Value(values, "youtube_url").Trim()
        If youtube.Length > 0 AndAlso Not Regex.IsMatch(youtube, "^(https?://)?(www\.|m\.)?(youtube\.com/|youtu\.be/)\S+$", RegexOptions.IgnoreCase) Then
            Return Page("Error", "<p>Sorry, that YouTube URL does not appear to be valid.</p>")
        End If
        If action = "preview" Then Return PreviewPage(values)

        Dim category As String = Value(values, "posting_cat")
        Dim ad As New PostedAd With {.RegionPath = region, .Category = category,
            .Title = Value(values, "title"), .Description = Value(values, "description"),
            .Details = "Price " & Value(values, "price") & If(Value(values, "price_frequency") = "w", " a week", If(Value(values, "price_frequency") = "wcm", " a month", "")) &
                ". Options: " & String.Join(", ", Array.FindAll(CheckFields, Function(n) Value(values, n) = "Y")) & "."}
        SyncLock _ads
            For Each existing As PostedAd In _ads
                If existing.RegionPath = region AndAlso existing.Category = category AndAlso
                    existing.Title = ad.Title AndAlso existing.Description = ad.Description Then
                    Return Page("Error", "<p>Sorry, this ad is a copy of an existing ad.</p>")
                End If
            Next
            ad.RefNumber = _nextRef
            _nextRef += 1
            _ads.Add(ad)
        End SyncLock
        Console.WriteLine("Posted ref " & ad.RefNumber & " in " & region & " category " & category & ": " & ad.Title)
        Return Page("Posted", "<p>Your ad was posted successfully. Your posting ref is <b>" & ad.RefNumber & "</b></p>")
    End Function

    Private Function PostingForm(ByVal category As String) As String
        Dim sb As New StringBuilder
        sb.Append("<form method=""post"" action=""add_posting.pl"">" & vbLf)
        For Each name As String In TextFields
            sb.Append("<p>" & name & ": <input type=""text"" name=""" & name & """ value=""""></p>" & vbLf)
        Next
        For Each name As String In CheckFields
            sb.Append("<p><input type=""checkbox"" name=""" & name & """ value=""Y""> " & name & "</p>" & vbLf)
        Next
        sb.Append("<p>description: <textarea name=""description"" rows=""6"" cols=""60""></textarea></p>" & vbLf)
        For Each name As String In SelectFields
            sb.Append("<p>" & name & ": <select name=""" & name & """>")
            Dim options As String() = If(name = "price_frequency", {"w", "wcm"}, {"1", "2", "3", "4", "5"})
            For Each opt As String In options
                sb.Append("<option value=""" & opt & """" & If(opt = options(0), " selected", "") & ">" & opt & "</option>")
            Next
            sb.Append("</select></p>" & vbLf)
        Next
        sb.Append("<input type=""hidden"" name=""posting_cat"" value=""" & Enc(category) & """>" & vbLf)
        sb.Append("<input type=""hidden"" name=""action"" value=""preview"">" & vbLf)
        sb.Append("<input type=""hidden"" name=""action_preview"" value=""true"">" & vbLf)
        sb.Append("<input type=""hidden"" name=""action_images"" value=""false"">" & vbLf)
        sb.Append("<input type=""submit"" value=""Preview""> <input type=""reset"" value=""Clear"">" & vbLf)
        sb.Append("</form>")
        Return Page("Post an ad in category " & Enc(category), sb.ToString())
    End Function

    Private Function PreviewPage(ByVal values As Dictionary(Of String, String)) As String
        Dim sb As New StringBuilder
        sb.Append("<h2>" & Enc(Value(values, "title")) & "</h2>" & vbLf)
        sb.Append("<p>" & Enc(Value(values, "description")) & "</p>" & vbLf)
        sb.Append("<form method=""get"" action=""add_posting.pl"">" &
            "<input type=""hidden"" name=""posting_cat"" value=""" & Enc(Value(values, "posting_cat")) & """>" &
            "<button type=""submit"">Change</button></form>" & vbLf)
        sb.Append("<form method=""post"" action=""add_posting.pl"">" & vbLf)
        For Each pair As KeyValuePair(Of String, String) In values
            If pair.Key <> "action" Then
                sb.Append("<input type=""hidden"" name=""" & Enc(pair.Key) & """ value=""" & Enc(pair.Value) & """>" & vbLf)
            End If
        Next
        sb.Append("<input type=""hidden"" name=""action"" value=""confirm"">" & vbLf)
        sb.Append("<input type=""submit"" value=""Post ad""> <input type=""button"" value=""Print"" onclick=""window.print()""></form>")
        Return Page("Preview your ad", sb.ToString())
    End Function

    Private Function SearchPage(ByVal refText As String) As String
        SyncLock _ads
            For Each ad As PostedAd In _ads
                If CStr(ad.RefNumber) = refText Then
                    Return Page(Enc(ad.Title), "<p>Ref " & ad.RefNumber & ", " & Enc(ad.RegionPath) & ", category " &
                        Enc(ad.Category) & "</p><p>" & Enc(ad.Description) & "</p><p>" & Enc(ad.Details) & "</p>")
                End If
            Next
        End SyncLock
        Return Page("Not found", "<p>Posting ref " & Enc(refText) & " not found.</p>")
    End Function

    Private Function Page(ByVal heading As String, ByVal body As String) As String
        Return "<html><head><title>" & heading & "</title></head><body><h1>" & heading & "</h1>" & vbLf & body & vbLf & "</body></html>"
    End Function

    Private Function Enc(ByVal s As String) As String
        Return WebUtility.HtmlEncode(s)
    End Function
End Module
