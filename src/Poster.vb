Imports System.Windows.Forms
''' <summary>
''' Runs a three-step form submission in a hidden WebBrowser, entirely from the constructor. Phase1
''' loads the category form, Phase2 posts the first form to get a preview page, and Phase3 posts the
''' second form from that page. DocumentCompleted moves the phases along by clearing flags, while
''' each phase loop pumps messages until its flag clears, a timeout is reached or an error type is
''' set.
''' </summary>
Public Class Poster
    ''' <summary>
    ''' NO_ERROR can still be the result when the final page is neither a success nor a duplicate;
    ''' in that case the page HTML is put in PostError.
    ''' </summary>
    Public Enum ErrorsTypes
        NO_ERROR
        TIME_OUT
        MISSING_FIELD
        NO_PAGE
        AD_EXIST
    End Enum
    ''' <summary>
    ''' The timer ticks once a second and only counts ticks into _increment, which each phase loop
    ''' compares with _timeout.
    ''' </summary>
    Private WithEvents _timer As Timer
    Private WithEvents _wBrowser As WebBrowser
    Private _advertise As Ads
    Private _region As Regions
    Private _account As Accounts
    Private _siteId As Integer
    ''' <summary>
    ''' Each flag means that phase's page is still awaited. A phase sets its flag when it starts,
    ''' and DocumentCompleted clears it once the page is handled; the handler picks its branch from
    ''' the first flag that is set.
    ''' </summary>
    Private _phase1Pending As Boolean
    Private _phase2Pending As Boolean
    Private _phase3Pending As Boolean
    Private _isRunning As Boolean
    Private _timeout As Integer
    Private _referenceID As String
    Private _Error As String = ""
    Private _ErrorType As ErrorsTypes = ErrorsTypes.NO_ERROR
    Private _content As Hashtable
    ''' <summary>
    ''' The tick count is reset only on timeout, so it carries across phases. For example, with a
    ''' timeout of 30, a Phase1 that takes 10 ticks leaves Phase2 and Phase3 with 20 ticks between
    ''' them.
    ''' </summary>
    Private _increment As Integer

#Region "PROPERTIES"
    Public ReadOnly Property IsRunning() As Boolean
        Get
            Return _isRunning
        End Get
    End Property

    Public Property TimeOut() As Integer
        Get
            Return _timeout
        End Get
        Set(ByVal value As Integer)
            _timeout = value
        End Set
    End Property
    Public Property Region() As Regions
        Get
            Return _region
        End Get
        Set(ByVal value As Regions)
            _region = value
        End Set
    End Property
    Public Property Advertise() As Ads
        Get
            Return _advertise
        End Get
        Set(ByVal value As Ads)
            _advertise = value
        End Set
    End Property
    Public Property Account() As Accounts
        Get
            Return _account
        End Get
        Set(ByVal value As Accounts)
            _account = value
        End Set
    End Property
    Public Property SiteID() As Integer
        Get
            Return _siteId
        End Get
        Set(ByVal value As Integer)
            _siteId = value
        End Set
    End Property
    Public ReadOnly Property Reference() As String
        Get
            Return _referenceID
        End Get
    End Property
    Public ReadOnly Property PostError() As String
        Get
            Return _Error
        End Get
    End Property
    Public ReadOnly Property ErrTYPE() As ErrorsTypes
        Get
            Return _ErrorType
        End Get
    End Property
#End Region

    ''' <summary>
    ''' The whole posting finishes before the constructor returns, so a caller reads Reference,
    ''' PostError and ErrTYPE straight after New.
    ''' </summary>
    Public Sub New(ByVal SiteID As Integer, ByVal tmpAds As Ads, ByVal tmpAccount As Accounts, ByVal region As Regions, ByVal timeout As Integer)
        _isRunning = True
        _siteId = SiteID
        _advertise = tmpAds
        _account = tmpAccount
        _region = region
        _timeout = timeout
        Phase1()
    End Sub
    ''' <summary>
    ''' Builds a key=value body from _content and posts it. For example, {title: "Bike", action:
    ''' "preview"} becomes "title=Bike&amp;action=preview". Names and values are URL-encoded (UTF-8),
    ''' and the function returns False when there is no content.
    ''' </summary>
    Private Function PreparePosting() As Boolean
        If _content Is Nothing Then Return False
        Dim c As Integer
        Dim strData As String = ""
        Dim z As String() = {""}
        Dim i As Object
        c = 0
        ' Hashtable key order is unspecified, so the order of the pairs in the body can vary
        ' between runs.
        For Each i In _content.Keys
            ReDim Preserve z(c)
            z(c) = Net.WebUtility.UrlEncode(i.ToString) & "=" & Net.WebUtility.UrlEncode(_content.Item(i).ToString)
            c += 1
        Next
        If IsArray(z) Then
            strData = Join(z, "&")
            Dim myByte As Byte() = System.Text.Encoding.ASCII.GetBytes(strData)

            Dim additional_headers As String
            additional_headers = "Content-Type: application/x-www-form-urlencoded" & vbCrLf

            ' Posts to the same script that Phase1 loaded, on the region's domain; the reply
            ' raises DocumentCompleted for the current phase.
            _wBrowser.Navigate(_region.FldDomain & "cgi-bin/add_posting.pl", "_self", myByte, additional_headers)

            Return True
        End If
        Return False
    End Function
    Private Sub initiateTimer()
        If _timer IsNot Nothing Then _timer.Dispose()
        _timer = New Timer
        _timer.Interval = 1000
        _timer.Start()

    End Sub
    ''' <summary>
    ''' Example: "...Your posting ref is &lt;b&gt;12345&lt;/b&gt;..." is cut to " &lt;b&gt;12345",
    ''' then becomes " 12345", then "12345". Returns Nothing when the marker is missing, and expects
    ''' a "&lt;/b&gt;" after the marker for Remove to succeed.
    ''' </summary>
    Private Function GetRefrenceNumber(ByVal documentText As String) As String
        Dim refrenceNumber As String
        Dim refFind As String = "Your posting ref is"

        If documentText.Contains(refFind) Then
            refrenceNumber = documentText.Substring(documentText.IndexOf(refFind) + refFind.Length)
            refrenceNumber = refrenceNumber.Remove(refrenceNumber.IndexOf("</b>"))
            refrenceNumber = refrenceNumber.Replace("<b>", "")
            refrenceNumber = Trim(refrenceNumber)
            Return refrenceNumber
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Loads the empty posting form for the category given by _siteId on the region's domain.
    ''' </summary>
    Private Sub Phase1()
        Dim url As String
        url = _region.FldDomain + "cgi-bin/add_posting.pl?posting_cat=" + CStr(_siteId)

        _wBrowser = New WebBrowser

        _wBrowser.Navigate(url)
        _wBrowser.ScriptErrorsSuppressed = True
        ' The flag is set after Navigate but still in time, because DocumentCompleted is raised
        ' only while DoEvents pumps messages below.
        _phase1Pending = True
        initiateTimer()
        ' DoEvents lets timer ticks and DocumentCompleted run on this thread. The loop ends when
        ' the handler clears the flag, on timeout, or when the handler records an error.
        While _phase1Pending
            My.Application.DoEvents()
            If _increment >= _timeout Then
                _increment = 0
                _timer.Stop()
                _timer.Dispose()
                _ErrorType = ErrorsTypes.TIME_OUT
                _Error = "Time out occured at Phase I"
                _isRunning = False
                Exit Sub
            End If
            ' Errors set by DocumentCompleted (NO_PAGE, MISSING_FIELD) end the run here.
            If Not _ErrorType = ErrorsTypes.NO_ERROR Then
                _isRunning = False
                Exit Sub
            End If

        End While
        Phase2()

    End Sub
    Private Sub Phase2()
        PreparePosting()
        _phase2Pending = True
        initiateTimer()

        While _phase2Pending
            My.Application.DoEvents()
            If _increment >= _timeout Then
                _increment = 0
                _timer.Stop()
                _timer.Dispose()
                _ErrorType = ErrorsTypes.TIME_OUT
                _Error = "Time out occured at phase II"
                _isRunning = False
                Exit Sub
            End If
            If Not _ErrorType = ErrorsTypes.NO_ERROR Then
                _isRunning = False
                Exit Sub
            End If

        End While
        Phase3()

    End Sub
    Private Sub Phase3()
        ' Posts the second form, whose fields Phase3ControlsAssigning gathered from the preview
        ' page.
        PreparePosting()
        _phase3Pending = True
        initiateTimer()

        While _phase3Pending
            My.Application.DoEvents()
            If _increment >= _timeout Then
                _increment = 0
                _timer.Stop()
                _timer.Dispose()
                _ErrorType = ErrorsTypes.TIME_OUT
                _Error = "Time out occured at phase III"
                _isRunning = False
                Exit Sub
            End If
            If Not _ErrorType = ErrorsTypes.NO_ERROR Then
                _isRunning = False
                Exit Sub
            End If
        End While
        ' The result is decided only by text on the final page: success, duplicate advert, or
        ' anything else.
        If _wBrowser.DocumentText.Contains("successfully") Then

            _referenceID = GetRefrenceNumber(_wBrowser.DocumentText)
            _isRunning = False
        ElseIf _wBrowser.DocumentText.Contains("Sorry, this ad is a copy of an existing ad.") Then
            _referenceID = ""
            _Error = "Sorry, this ad is a copy of an existing ad."
            _ErrorType = ErrorsTypes.AD_EXIST
            _isRunning = False

        Else
            ' For any other page, the full HTML goes into _Error while the error type stays
            ' NO_ERROR, so callers have to check PostError as well.
            _referenceID = "" : _Error = _wBrowser.DocumentText : _isRunning = False
        End If
    End Sub

    ''' <summary>
    ''' Maps a form field name to a value from the account, advert or region. Unknown names give
    ''' Nothing, which makes the caller keep the page's own value; booleans that are False give "".
    ''' </summary>
    Private Function getValue(ByVal key As String) As String
        Dim value As String = ""
        Select Case key
            Case "first_name"
                value = _account.FldFirstName

            Case "last_name"
                value = _account.FldLastName
            Case "user_email"
                value = _account.FldEmail
            Case "password"
                value = _account.FldPassword
            Case "agency"
                If _account.FldAgent = True Then
                    value = "Y"
                Else
                    value = ""
                End If
            Case "anti_spam"
                If _account.FldAntiSpam = True Then
                    value = "Y"
                Else
                    value = ""
                End If
            Case "user_phone"
                value = _account.FldPhoneNumber
            Case "anonymous_email"
                If _account.FldHideMyInfo = True Then
                    value = "Y"
                Else
                    value = ""
                End If
            Case "sms_me"
                ' When SMS is wanted this sends "0" rather than "Y".
                If _account.FldRecieveSms = True Then
                    value = "0"
                Else
                    value = ""
                End If
            Case "skype_id"
                value = _account.FldSkype
            Case "contact_email"
                value = _account.FldAdsEmail
            Case "other_contactable"
                value = _account.FldAdsPhoneNumber
            Case "title"
                value = _advertise.FldTitle
            Case "description"
                value = _advertise.FldDescription
            Case "location"
                value = _region.FldRegion
            Case "postcode"
                value = _advertise.FldLocation
            Case "day"
                value = CStr(_advertise.FldStartDate.Day)
            Case "month"
                value = CStr(_advertise.FldStartDate.Month)
            Case "year"
                value = CStr(_advertise.FldStartDate.Year)
            Case "day_end"
                value = CStr(_advertise.FldEndDate.Day)
            Case "month_end"
                value = CStr(_advertise.FldEndDate.Month)
            Case "year_end"
                value = CStr(_advertise.FldEndDate.Year)
            Case "price", "price_pounds"
                value = CStr(_advertise.FldPricePounds)
            Case "youtube_url"
                value = _advertise.FldYouTubeURL
            Case "age"
                value = CStr(_advertise.FldAge)
            Case "house_type"
                ' This and the next three fields are sent offset by one; for example, a stored 2
                ' is sent as "3".
                value = CStr(_advertise.FldHouseType + 1)
            Case "num_bedrooms"
                value = CStr(_advertise.FldNumOfBedrooms + 1)
            Case "contract_type"
                value = CStr(_advertise.FldContractType + 1)
            Case "room_type"
                value = CStr(_advertise.FldRoomType + 1)
            Case "price_frequency"
                If _advertise.FldFrequency = Ads.PriceFrequency.pw Then
                    value = "w"
                Else
                    value = "wcm"
                End If
            Case "couples"
                If _advertise.FldCouples = True Then
                    value = "Y"
                Else
                    value = ""
                End If
            Case "posting_cat"
                value = CStr(_siteId)
            Case Else
                value = Nothing

        End Select
        Return value

    End Function
    ''' <summary>
    ''' Collects every named input, textarea, select and button of the first form, then overlays
    ''' record values. Returns Nothing when the page has no form, which the handler reports as
    ''' NO_PAGE.
    ''' </summary>
    Private Function Phase2ControlsAssigning() As Hashtable

        If _wBrowser.Document.Forms.Count < 1 Then
            Return Nothing
        End If
        Dim tmptbl As New Hashtable
        Dim TmpLocStr As String
        Dim tmpFld As New Hashtable
        ' Elements that share a Name (or have none) keep the last one's value.
        For Each el As HtmlElement In _wBrowser.Document.Forms(0).GetElementsByTagName("input")
            Select Case el.GetAttribute("Name")
                ' action_images is left out of the post, and action is forced to "preview" so the
                ' site answers with the preview step.
                Case "action_images"
                Case "action"
                    tmpFld("action") = "preview"
                Case "action_preview"
                    tmpFld("action_preview") = "true"
                Case Else
                    tmpFld(el.GetAttribute("Name")) = el.GetAttribute("VALUE")
            End Select
        Next
        For Each el As HtmlElement In _wBrowser.Document.Forms(0).GetElementsByTagName("textarea")
            tmpFld(el.GetAttribute("Name")) = el.GetAttribute("VALUE")
        Next
        For Each el As HtmlElement In _wBrowser.Document.Forms(0).GetElementsByTagName("select")
            tmpFld(el.GetAttribute("Name")) = el.GetAttribute("VALUE")
        Next
        For Each el As HtmlElement In _wBrowser.Document.Forms(0).GetElementsByTagName("Button")
            tmpFld(el.GetAttribute("Name")) = el.GetAttribute("VALUE")
        Next

        ' A record value replaces the page value unless the name is unmapped. For example, "title"
        ' takes the advert title, while an unmapped hidden field keeps its VALUE.
        For Each obj In tmpFld.Keys
            TmpLocStr = getValue(obj) 'Return Nothing if key is not matched 
            If TmpLocStr Is Nothing Then
                tmptbl.Add(obj, tmpFld.Item(obj))
            Else
                tmptbl.Add(obj, TmpLocStr)
            End If

        Next
        Return tmptbl
    End Function
    ''' <summary>
    ''' Same merge as Phase2ControlsAssigning, but it reads only the input elements of the second
    ''' form (index 1), and needs at least two forms on the page.
    ''' </summary>
    Private Function Phase3ControlsAssigning() As Hashtable
        If _wBrowser.Document.Forms.Count < 2 Then
            Return Nothing
        End If
        Dim tmptbl As New Hashtable
        Dim TmpLocStr As String
        Dim tmpFld As New Hashtable
        For Each el As HtmlElement In _wBrowser.Document.Forms(1).GetElementsByTagName("input")
            tmpFld(el.GetAttribute("Name")) = el.GetAttribute("VALUE")
        Next

        For Each obj In tmpFld.Keys
            TmpLocStr = getValue(obj) 'Return Nothing if key is not matched 
            If TmpLocStr Is Nothing Then
                tmptbl.Add(obj, tmpFld.Item(obj))
            Else
                tmptbl.Add(obj, TmpLocStr)
            End If
        Next
        Return tmptbl
    End Function
    Private Sub _timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _timer.Tick
        _increment += 1

    End Sub

    ''' <summary>
    ''' The first flag that is set chooses the branch, so only the phase in progress handles a
    ''' completed page.
    ''' </summary>
    Private Sub _wBrowser_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles _wBrowser.DocumentCompleted
        Select Case True
            'Phase1 complete
            Case _phase1Pending
                ' When CheckForError returns False the flag stays set, but the error type it
                ' recorded makes the phase loop exit.
                If CheckForError() Then
                    _content = Phase2ControlsAssigning()
                    If _content Is Nothing Then
                        _ErrorType = ErrorsTypes.NO_PAGE
                        _Error = "No page return PHASE I"
                        Exit Sub
                    End If
                    _phase1Pending = False
                End If
                'Phase2 complete
            Case _phase2Pending
                If CheckForError() Then
                    _content = Phase3ControlsAssigning()
                    If _content Is Nothing Then
                        _ErrorType = ErrorsTypes.NO_PAGE
                        _Error = "No page return PHASE II"
                        Exit Sub
                    End If
                    _phase2Pending = False
                End If
                'Phase3 complete
            Case _phase3Pending
                ' Phase3 reads the final page after its loop ends, so this branch only releases
                ' that loop.
                _phase3Pending = False
        End Select


    End Sub
    ''' <summary>
    ''' Returns True when the page shows neither of the known rejection messages; the missing-field
    ''' message sets MISSING_FIELD and returns False.
    ''' </summary>
    Private Function CheckForError() As Boolean
        Select Case True
            Case _wBrowser.DocumentText.Contains("Sorry, your request could not be submitted")
                _ErrorType = ErrorsTypes.MISSING_FIELD
                _Error = "Some of the Ads info are missing"
                Return False
            Case _wBrowser.DocumentText.Contains("Sorry, that YouTube URL does not appear to be valid")
                _ErrorType = ErrorsTypes.MISSING_FIELD
                _Error = "Sorry, that YouTube URL does not appear to be valid."
            Case Else
                Return True

        End Select
    End Function

    ''' <summary>
    ''' Stops the timer, disposes the browser and drops the records and the form content. It relies
    ''' on _timer existing, which Phase1 always creates.
    ''' </summary>
    Public Sub PrepareFinalize()
        _timer.Enabled = False
        _timer = Nothing
        _wBrowser.Dispose()
        _wBrowser = Nothing
        _advertise = Nothing
        _region = Nothing
        _account = Nothing
        _content = Nothing
    End Sub
End Class
