''' <summary>
''' Modal editor for one campaign: its fields, the ads and accounts it posts with (checked lists)
''' and the site categories it posts to (checked tree; the checked leaves are its site IDs). Save
''' writes the campaign through the Campaigns entity and replaces its link rows.
''' </summary>
Public Class frmCreateCampaigns
    ''' <summary>
    ''' 0 means a new campaign. Load resets it to 0 when the record is missing, and Save replaces it
    ''' with the saved row's ID before the link rows are written with it.
    ''' </summary>
    Private _id As Integer
    ' Record IDs of the rows of clbAds and clbAccounts, by item index.
    Private _adIDs As New List(Of Integer)
    Private _accountIDs As New List(Of Integer)

    Public Sub New()
        InitializeComponent()
        Me.Text = My.Resources.frmCreateCampaignTitle
        ToolTip1.SetToolTip(txtTitle, My.Resources.tooltipCampaignTitle)
        ToolTip1.SetToolTip(txtDescription, My.Resources.tooltipCampaignDescription)
        ToolTip1.SetToolTip(dtpStartDate, My.Resources.tooltipCampaignStartDate)
        ToolTip1.SetToolTip(dtpEndDate, My.Resources.tooltipCampaignEndDate)
        ToolTip1.SetToolTip(dtpSubmissionTime, My.Resources.tooltipCampaignSubmissionTime)
        ToolTip1.SetToolTip(cboSchedule, My.Resources.tooltipCampaignSchedule)
        ToolTip1.SetToolTip(nudIntervalBetweenPosts, My.Resources.tooltipCampaignIntervalsBtwPosts)
        ToolTip1.SetToolTip(clbAds, My.Resources.tooltipCampaignAdsList)
        ToolTip1.SetToolTip(clbAccounts, My.Resources.tooltipCampaignAccountsList)
        ToolTip1.SetToolTip(tvCategories, My.Resources.tooltipCampaignCatTree)
        ToolTip1.SetToolTip(btnSave, My.Resources.tooltipSave)
        ' The schedule list follows the enum's order, so its index is the stored value.
        cboSchedule.Items.AddRange([Enum].GetNames(GetType(Campaigns.Schedules)))
        cboSchedule.SelectedIndex = Campaigns.Schedules.Daily
        dtpStartDate.Value = Today
        dtpEndDate.Value = Today.AddMonths(1)
        ' Midnight today plus nine hours, so a new campaign defaults to posting at 09:00.
        dtpSubmissionTime.Value = Today.AddHours(9)
    End Sub

    ''' <summary>
    ''' Edits the campaign with this ID; the fields and lists are filled when the dialog loads.
    ''' </summary>
    Public Sub New(ByVal id As Integer)
        Me.New()
        _id = id
    End Sub

    Private Sub frmCreateCampaigns_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Dim camp As New Campaigns
            If _id <> 0 AndAlso camp.LoadByPrimaryKey(_id) Then
                txtTitle.Text = camp.s_FldTitle
                txtDescription.Text = camp.s_FldDescription
                If camp.s_FldStartDate <> "" Then dtpStartDate.Value = camp.FldStartDate
                If camp.s_FldEndDate <> "" Then dtpEndDate.Value = camp.FldEndDate
                ' The stored date part is ignored and only its time of day is put onto today, e.g.
                ' a stored 14:30 shows as 14:30.
                If camp.s_FldSubmissionTime <> "" Then dtpSubmissionTime.Value = Today.Add(camp.FldSubmissionTime.TimeOfDay)
                ' A null or out-of-range number keeps the Daily default set in the constructor.
                If camp.s_FldSchedule <> "" AndAlso camp.FldSchedule >= 0 AndAlso camp.FldSchedule < cboSchedule.Items.Count Then cboSchedule.SelectedIndex = camp.FldSchedule
                ' Clamped to 0..Maximum, e.g. -5 shows as 0.
                If camp.s_FldIntervalBetweenPosts <> "" Then nudIntervalBetweenPosts.Value = Math.Min(Math.Max(camp.FldIntervalBetweenPosts, 0), nudIntervalBetweenPosts.Maximum)
            Else
                ' An ID with no record is treated as new: no links are loaded, and Save adds a
                ' fresh campaign.
                _id = 0
            End If

            ' With _id 0 these come back empty, so nothing is pre-checked.
            Dim linkedAds As List(Of Integer) = LoadLinks(New CampaignAds, "FldAdID", _id)
            Dim linkedAccounts As List(Of Integer) = LoadLinks(New CampaignAccounts, "FldAccountID", _id)
            Dim linkedSites As List(Of Integer) = LoadLinks(New CampaignSiteID, "FldSiteID", _id)

            Dim ads As New Ads
            If ads.LoadAll() Then
                ' The Do...Loop While body runs before the first MoveNext, so it is entered only
                ' when LoadAll returned True, starting from the first row after Rewind.
                ads.Rewind()
                Do
                    ' Each ID is added in the same order as its title, keeping item index i paired
                    ' with _adIDs(i), the pairing Save relies on.
                    _adIDs.Add(ads.FldID)
                    clbAds.Items.Add(ads.s_FldTitle, linkedAds.Contains(ads.FldID))
                Loop While ads.MoveNext
            End If

            Dim acc As New Accounts
            If acc.LoadAll() Then
                acc.Rewind()
                Do
                    _accountIDs.Add(acc.FldID)
                    ' Trim drops the space left when one name is blank, so an account with only a
                    ' last name shows that name followed by the email in angle brackets.
                    clbAccounts.Items.Add(Trim(acc.s_FldFirstName & " " & acc.s_FldLastName) & " <" & acc.s_FldEmail & ">", linkedAccounts.Contains(acc.FldID))
                Loop While acc.MoveNext
            End If

            ' Categories hang under their parent; a parent of 0, null or unknown makes a root.
            Dim cats As New Categories
            Dim nodes As New Dictionary(Of Integer, TreeNode)
            Dim parents As New Dictionary(Of Integer, Integer)
            If cats.LoadAll() Then
                cats.Rewind()
                Do
                    Dim node As New TreeNode(cats.s_FldCategory)
                    ' The category ID rides in Tag, and CheckedLeaves reads it back on Save.
                    node.Tag = cats.FldID
                    nodes(cats.FldID) = node
                    ' Val turns a null column (read as "") or non-numeric text into 0 and reads a
                    ' leading number, e.g. "12abc" gives 12. A repeated ID overwrites the earlier
                    ' entry in both dictionaries.
                    parents(cats.FldID) = CInt(Val(cats.s_FldParentID))
                Loop While cats.MoveNext
            End If
            For Each catID As Integer In nodes.Keys
                ' A category naming itself as parent becomes a root rather than being added under
                ' itself.
                If parents(catID) <> catID AndAlso nodes.ContainsKey(parents(catID)) Then
                    nodes(parents(catID)).Nodes.Add(nodes(catID))
                Else
                    tvCategories.Nodes.Add(nodes(catID))
                End If
            Next
            For Each catID As Integer In nodes.Keys
                ' Only leaves are checked, since only leaves become site IDs on Save, so a linked
                ' ID with child categories stays unchecked. Setting Checked from code raises
                ' AfterCheck with Action Unknown, which the handler ignores, so children stay
                ' untouched.
                If nodes(catID).Nodes.Count = 0 AndAlso linkedSites.Contains(catID) Then
                    nodes(catID).Checked = True
                    nodes(catID).EnsureVisible()
                End If
            Next
        Catch ex As Exception
            Call ErrorReport.errReporting(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The IDs in one column of a campaign's rows of a link table (CampaignAds,
    ''' CampaignAccounts or CampaignSiteID); none for a new campaign.
    ''' </summary>
    Friend Shared Function LoadLinks(ByVal links As Object, ByVal column As String, ByVal campaignID As Integer) As List(Of Integer)
        Dim ids As New List(Of Integer)
        ' Returning before the query means a new campaign never matches rows whose campaign ID is
        ' 0.
        If campaignID = 0 Then Return ids
        ' links is late-bound Object; Where sets a filter on FldCampaignID that Query.Load then
        ' runs.
        links.Where.FldCampaignID.Value = campaignID
        If links.Query.Load() Then
            links.Rewind()
            Do
                ' CallByName reads the property named by column, e.g. "FldAdID", letting one
                ' method serve all three link tables.
                ids.Add(CInt(CallByName(links, column, CallType.Get)))
            Loop While links.MoveNext
        End If
        Return ids
    End Function

    ''' <summary>
    ''' Deletes this campaign's rows of a link table, then adds one row per ID.
    ''' </summary>
    Private Sub ReplaceLinks(ByVal links As Object, ByVal column As String, ByVal ids As List(Of Integer))
        ' This uses _id, so Save must set it to the saved campaign's ID before calling here.
        links.Where.FldCampaignID.Value = _id
        If links.Query.Load() Then
            links.Rewind()
            Do
                links.MarkAsDeleted()
            Loop While links.MoveNext
            links.Save()
        End If

        ' A fresh entity of the same type holds only the new rows, apart from the one that loaded
        ' and deleted the old ones.
        Dim newLinks As Object = Activator.CreateInstance(links.GetType())
        For Each linkID As Integer In ids
            newLinks.AddNew()
            newLinks.FldCampaignID = _id
            CallByName(newLinks, column, CallType.Let, linkID)
        Next
        ' With no IDs nothing is saved, leaving the campaign with no rows in this table.
        If ids.Count > 0 Then newLinks.Save()
    End Sub

    ''' <summary>
    ''' Adds the IDs of the checked leaves under these nodes.
    ''' </summary>
    Private Sub CheckedLeaves(ByVal nodes As TreeNodeCollection, ByVal ids As List(Of Integer))
        For Each node As TreeNode In nodes
            ' A parent's own check box counts for nothing; only checked leaves add their Tag.
            If node.Nodes.Count > 0 Then
                CheckedLeaves(node.Nodes, ids)
            ElseIf node.Checked Then
                ids.Add(CInt(node.Tag))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Checking a category by hand checks or unchecks everything under it.
    ''' </summary>
    Private Sub tvCategories_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvCategories.AfterCheck
        Try
            ' Action is Unknown when Checked was set from code, as in Load and SetChecked, so
            ' cascades don't feed back through this handler. Only a user's mouse or key change
            ' spreads down.
            If e.Action = TreeViewAction.Unknown Then Exit Sub
            SetChecked(e.Node.Nodes, e.Node.Checked)
        Catch ex As Exception
            Call ErrorReport.errReporting(ex)
        End Try
    End Sub

    Private Sub SetChecked(ByVal nodes As TreeNodeCollection, ByVal value As Boolean)
        For Each node As TreeNode In nodes
            node.Checked = value
            SetChecked(node.Nodes, value)
        Next
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If txtTitle.Text.Trim = "" Then
                MessageBox.Show(My.Resources.msgErrorEmptyField, My.Resources.msgboxErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtTitle.Focus()
                Exit Sub
            End If
            If dtpEndDate.Value.Date < dtpStartDate.Value.Date Then
                MessageBox.Show(My.Resources.msgErrorCampaignDate, My.Resources.msgboxErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                dtpEndDate.Focus()
                Exit Sub
            End If

            Dim camp As New Campaigns
            If _id = 0 OrElse Not camp.LoadByPrimaryKey(_id) Then camp.AddNew()
            camp.FldTitle = txtTitle.Text
            camp.FldDescription = txtDescription.Text
            camp.FldStartDate = dtpStartDate.Value.Date
            camp.FldEndDate = dtpEndDate.Value.Date
            ' Only the time of day counts; the seconds are dropped.
            camp.FldSubmissionTime = Today.AddHours(dtpSubmissionTime.Value.Hour).AddMinutes(dtpSubmissionTime.Value.Minute)
            camp.FldSchedule = cboSchedule.SelectedIndex
            camp.FldIntervalBetweenPosts = CInt(nudIntervalBetweenPosts.Value)
            camp.Save()
            ' For a new campaign this is the key the saved row received, and ReplaceLinks writes
            ' every link with it. After a later failure, a second Save click updates this campaign
            ' instead of adding another.
            _id = camp.FldID

            Dim ids As New List(Of Integer)
            For Each i As Integer In clbAds.CheckedIndices
                ' Checked indices map back to record IDs through _adIDs, which Load filled in the
                ' same item order.
                ids.Add(_adIDs(i))
            Next
            ReplaceLinks(New CampaignAds, "FldAdID", ids)

            ids = New List(Of Integer)
            For Each i As Integer In clbAccounts.CheckedIndices
                ids.Add(_accountIDs(i))
            Next
            ReplaceLinks(New CampaignAccounts, "FldAccountID", ids)

            ids = New List(Of Integer)
            ' Checking a parent matters only through the leaves it checked beneath it.
            CheckedLeaves(tvCategories.Nodes, ids)
            ReplaceLinks(New CampaignSiteID, "FldSiteID", ids)

            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            ' A failure after camp.Save is reported with the campaign row already written and the
            ' dialog left open.
            Call ErrorReport.errReporting(ex)
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
