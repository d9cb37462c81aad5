''' <summary>
''' Posting window of one campaign. BeginPosting posts every ad of the campaign to every site ID of
''' the campaign in every region those sites belong to, one Poster at a time, taking the campaign's
''' accounts in turn, and lists one line per step. Each posting with a reference goes into the post
''' history and the trial's posting counter.
''' </summary>
Public Class frmLog

    Private Const PostTimeout As Integer = 60 ' seconds a Poster may take
    Private _id As Integer

    Public Property ID() As Integer
        Get
            Return _id
        End Get
        Set(ByVal value As Integer)
            _id = value
        End Set
    End Property

    ''' <summary>
    ''' Runs the whole campaign before returning, pumping messages so the window stays responsive.
    ''' However the run ends, it takes one off frmMain.ThreadsCounter and marks the window finished.
    ''' </summary>
    Public Sub BeginPosting()
        Try
            Dim camp As New Campaigns
            If Not camp.LoadByPrimaryKey(_id) Then
                AddLine(My.Resources.msgErrorLoadCampaign)
                Exit Sub
            End If
            Me.Text = "Posting Log - " & camp.FldTitle
            AddLine("Campaign: " & camp.FldTitle)

            Dim adsList As New List(Of Ads)
            For Each adID As Integer In frmCreateCampaigns.LoadLinks(New CampaignAds, "FldAdID", _id)
                Dim ad As New Ads
                If ad.LoadByPrimaryKey(adID) Then adsList.Add(ad)
            Next

            Dim accList As New List(Of Accounts)
            For Each accountID As Integer In frmCreateCampaigns.LoadLinks(New CampaignAccounts, "FldAccountID", _id)
                Dim acc As New Accounts
                If acc.LoadByPrimaryKey(accountID) Then accList.Add(acc)
            Next
            If accList.Count = 0 Then
                AddLine(My.Resources.msgErrorLoadAccount)
                Exit Sub
            End If

            Dim sites As List(Of Integer) = frmCreateCampaigns.LoadLinks(New CampaignSiteID, "FldSiteID", _id)
            If sites.Count = 0 Then
                AddLine(My.Resources.msgErrorLoadCampaignSites)
                Exit Sub
            End If

            Dim regList As New List(Of Regions)
            Dim regCats As New RegCat
            If regCats.LoadByCampaignID(_id) Then
                Do
                    Dim reg As New Regions
                    If reg.LoadByPrimaryKey(regCats.FldRegionID) Then regList.Add(reg)
                Loop While regCats.MoveNext
            End If
            AddLine(String.Format("{0} ad(s), {1} account(s), {2} site(s), {3} region(s)", adsList.Count, accList.Count, sites.Count, regList.Count))

            Dim accIndex As Integer = 0
            For Each reg As Regions In regList
                For Each siteID As Integer In sites
                    For Each ad As Ads In adsList
                        ' the interval goes between posts, not before the first one
                        If accIndex > 0 Then Wait(camp.FldIntervalBetweenPosts)
                        If Me.IsDisposed Then Exit Sub
                        Dim acc As Accounts = accList(accIndex Mod accList.Count)
                        accIndex += 1
                        Dim accName As String = acc.FldFirstName & " " & acc.FldLastName
                        Dim line As String = reg.FldRegion & " | " & siteID & " | " & ad.FldTitle & " | " & accName & " | "
                        AddLine(line & "posting...")
                        Dim post As New Poster(siteID, ad, acc, reg, PostTimeout)
                        ' NO_ERROR with a non-empty PostError means an unknown final page
                        If post.ErrTYPE = Poster.ErrorsTypes.NO_ERROR AndAlso post.PostError = "" AndAlso Not String.IsNullOrEmpty(post.Reference) Then
                            Dim hist As New PostHistory
                            hist.AddNew()
                            hist.FldRefNumber = CInt(post.Reference)
                            hist.FldDate = Now
                            hist.FldAdTitle = ad.FldTitle
                            hist.FldAccountName = accName
                            hist.FldCamaignTitle = camp.FldTitle
                            hist.Save()
                            My.Settings.postingCounter += 1
                            My.Settings.Save()
                            AddLine(line & "ref " & post.Reference)
                        Else
                            AddLine(line & post.ErrTYPE.ToString & ": " & Shorten(post.PostError))
                        End If
                        post.PrepareFinalize()
                    Next
                Next
            Next
        Catch ex As Exception
            ErrorReport.errReporting(ex)
        Finally
            frmMain.ThreadsCounter -= 1
            AddLine("Finished")
            If Not Me.IsDisposed Then Me.Text &= " (finished)"
        End Try
    End Sub

    Private Sub AddLine(ByVal text As String)
        If Me.IsDisposed Then Exit Sub
        lstLog.Items.Add(Now.ToString("HH:mm:ss") & "  " & text)
        lstLog.TopIndex = lstLog.Items.Count - 1
        lstLog.Update()
    End Sub

    ''' <summary>
    ''' Waits the given minutes while pumping messages; ends early when the window is gone.
    ''' </summary>
    Private Sub Wait(ByVal minutes As Integer)
        If minutes <= 0 Then Exit Sub
        AddLine("Waiting " & minutes & " minute(s)")
        Dim untilTime As DateTime = Now.AddMinutes(minutes)
        While Now < untilTime AndAlso Not Me.IsDisposed
            My.Application.DoEvents()
            System.Threading.Thread.Sleep(50)
        End While
    End Sub

    ''' <summary>
    ''' PostError may hold a whole page: keep its text only, at most 200 characters.
    ''' </summary>
    Private Function Shorten(ByVal text As String) As String
        If text Is Nothing Then Return ""
        text = System.Text.RegularExpressions.Regex.Replace(text, "<[^>]*>", " ")
        text = System.Text.RegularExpressions.Regex.Replace(text, "\s+", " ").Trim
        If text.Length > 200 Then text = text.Substring(0, 200) & "..."
        Return text
    End Function

End Class
