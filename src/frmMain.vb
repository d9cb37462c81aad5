Imports System.Collections.Generic
Imports WeifenLuo.WinFormsUI
''' <summary>
''' Main campaign monitor. The list, the context menu and the one-minute timer all feed campaign IDs
''' either into _queCampaignsToRun or straight into a new frmLog posting window.
''' </summary>
Public Class frmMain
    Inherits Content

    ''' <summary>
    ''' Shared count of posting windows started. Both start paths add one to it, and both refuse to
    ''' start another once it reaches 3.
    ''' </summary>
    Public Shared ThreadsCounter As Integer ' sets the instances of the threads
    ''' <summary>
    ''' Holds boxed Integer campaign IDs in first-in, first-out order. It can hold duplicates,
    ''' either after the user confirms them or when a campaign comes due again before it has run.
    ''' </summary>
    Dim _queCampaignsToRun As New Queue ' que campaigns to be run
    ''' <summary>
    ''' Time of the last queue check. A check queues the campaigns whose submission minute has come
    ''' since then, so a late tick misses none and a second check in the same minute adds none.
    ''' </summary>
    Dim _lastQueueCheck As Date = Now.AddMinutes(-1)

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try

            ' Switches off the runtime check that raises InvalidOperationException when another
            ' thread touches this form's controls.
            Control.CheckForIllegalCrossThreadCalls = False
            ' The interval is in milliseconds, so 1000 * 60 makes the timer tick once a minute.
            _tmrController.Interval = 1000 * 60
            _tmrController.Enabled = True
            fillGroupedCampaigns()
            ' Checks once at load for campaigns due this very minute, so that nothing waits for
            ' the first tick.
            UpdateCampaignsQueue()
        Catch ex As Exception
            ErrorReport.errReporting(ex)
        End Try

    End Sub

    Private Sub frmMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try

            fillGroupedCampaigns()
            UpdateCampaignsQueue()

        Catch ex As Exception
            ErrorReport.errReporting(ex)
        End Try
    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Only Application.Exit is allowed to really close the form. Every other close is
            ' cancelled, and with HideOnClose the form is hidden instead of destroyed.
            Select Case e.CloseReason
                Case CloseReason.ApplicationExitCall
                    Exit Sub
            End Select

            e.Cancel = True
        Catch ex As Exception
            ErrorReport.errReporting(ex)
        End Try
    End Sub

    Private Sub conCampaigns_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles conCampaigns.Opening
        Try
            If lstvCampaigns.SelectedItems.Count = 0 Then
                StartToolStripMenuItem.Enabled = False
                EnqueuToolStripMenuItem.Enabled = False
                Exit Sub
            Else
                ' A value above 2 means three windows are running, the same cap that runCampaign
                ' applies.
                If ThreadsCounter > 2 Then
                    StartToolStripMenuItem.Enabled = False
                Else
                    StartToolStripMenuItem.Enabled = True
                End If
                EnqueuToolStripMenuItem.Enabled = True
            End If

        Catch ex As Exception
            ErrorReport.errReporting(ex)
        End Try
    End Sub

    Private Sub EnqueuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnqueuToolStripMenuItem.Click
        Try
            ' Once more than 10 postings are counted, it shows the message, opens the configured
            ' product link and adds nothing.
            If My.Settings.postingCounter > 10 Then
                MessageBox.Show(My.Resources.msgTrialPeriod, My.Resources.hdrTrialPeriod, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                OpenURL(My.Settings.egyProducts)
                Exit Sub
            End If
            ' enqueue campaign
            If lstvCampaigns.SelectedItems.Count > 0 Then
                ' The campaign ID was stored in the first subitem's Tag by fillView. The
                ' conversion from Object to Integer is implicit.
                Dim campaignID As Integer = lstvCampaigns.SelectedItems.Item(0).SubItems(0).Tag

                ' Queue.Contains compares the boxed values, so a campaign already waiting is found
                ' by its ID. The user must confirm before a second copy is queued.
                If _queCampaignsToRun.Contains(campaignID) Then
                    If MessageBox.Show(My.Resources.msgConfirmEnqueueCampaign, My.Resources.msgboxConfirmTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        _queCampaignsToRun.Enqueue(campaignID)
                    End If
                Else
                    ' enqueue campaign
                    _queCampaignsToRun.Enqueue(campaignID)
                End If
            End If
        Catch ex As Exception
            ErrorReport.errReporting(ex)
        End Try
    End Sub

    Private Sub StartToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartToolStripMenuItem.Click
        Try
            If My.Settings.postingCounter > 10 Then
                MessageBox.Show(My.Resources.msgTrialPeriod, My.Resources.hdrTrialPeriod, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                OpenURL(My.Settings.egyProducts)
                Exit Sub
            End If

            If lstvCampaigns.SelectedItems.Count > 0 Then
                ' conCampaigns_Opening disables this item at the cap; the count is checked again
                ' after the confirmation, since a tick may have started a campaign meanwhile.
                Dim campaignID As Integer = lstvCampaigns.SelectedItems.Item(0).SubItems(0).Tag
                If MessageBox.Show(My.Resources.msgConfirmStartCampaign, My.Resources.msgboxConfirmTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes AndAlso ThreadsCounter < 3 Then
                    ' The count is raised before the window is created, so a later Opening or tick
                    ' already sees the new window.
                    ThreadsCounter += 1
                    Dim Frm As New frmLog
                    Frm.ID = campaignID
                    Frm.MdiParent = frmMainMDI
                    Frm.Show(frmMainMDI.dockManager)
                    Frm.BeginPosting()
                End If
            End If

        Catch ex As Exception
            ErrorReport.errReporting(ex)
        End Try
    End Sub

    Private Sub fillGroupedCampaigns()
        ' Method to group campaigns in the list view
        Dim ViewGrpPast As New ListViewGroup(My.Resources.grpPreviousCampaigns)
        Dim ViewGrpPresent As New ListViewGroup(My.Resources.grpCurrentCampaigns)
        Dim ViewGrpFuture As New ListViewGroup(My.Resources.grpFutureCampaigns)

        ' Only the items are cleared here. Each call then adds new group objects through fillView.
        lstvCampaigns.Items.Clear()

        ' The three queries split campaigns by date around today: end before today, today within
        ' start and end, and start after today.
        fillView(Past, lstvCampaigns, ViewGrpPast)
        fillView(Present, lstvCampaigns, ViewGrpPresent)
        fillView(Future, lstvCampaigns, ViewGrpFuture)

    End Sub

    Private Sub fillView(ByVal Camp As Campaigns, ByVal lstvDetails As ListView, ByVal Grp As ListViewGroup)
        ' The Do...Loop While body runs at least once, so an empty result must be skipped here. An
        ' empty set also adds no group header.
        If Camp.RowCount > 0 Then
            ' Rewind puts the cursor on the first row. MoveNext then returns False after the last
            ' row, which ends the loop.
            Camp.Rewind()
            lstvDetails.Groups.Add(Grp)
            Do
                Dim itm As ListViewItem = lstvDetails.Items.Add(Camp.FldTitle)
                itm.SubItems(0).Tag = Camp.FldID
                itm.Group = Grp
                ' Lets the message loop run between rows so the window keeps painting while a long
                ' list fills.
                My.Application.DoEvents()
            Loop While Camp.MoveNext
        End If


    End Sub

    Private Sub lstvCampaigns_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstvCampaigns.SelectedIndexChanged
        ' display properties of campaign
        If lstvCampaigns.SelectedItems.Count > 0 Then
            Dim id As Integer = lstvCampaigns.SelectedItems.Item(0).SubItems(0).Tag
            ' A new Campaigns object is loaded on each selection and given to the property grid.
            ' If the ID is not found, the grid keeps showing the previous campaign.
            Dim Camp As New Campaigns
            If Camp.LoadByPrimaryKey(id) = True Then
                prgCampaign.SelectedObject = Camp
            End If
        End If
    End Sub

    Private Sub _tmrController_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _tmrController.Tick
        Try
            ' check campaigns to be sent
            ' to be sent in one minute
            If My.Settings.postingCounter > 10 Then
                ' Past the posting limit, the timer is left off for good. Nothing else in this
                ' form turns it back on.
                _tmrController.Enabled = False
                Exit Sub
            End If
            ' The timer stays off while the queue is checked. UpdateCampaignsQueue turns it back
            ' on at its end, and the Catch below does so after an exception.
            _tmrController.Enabled = False
            UpdateCampaignsQueue()
            ' Starts at most one queued campaign per tick, and only when fewer than three are
            ' running.
            runCampaign()

        Catch ex As Exception
            _tmrController.Enabled = True
            ErrorReport.errReporting(ex)
        End Try
    End Sub

    Private Sub UpdateCampaignsQueue()
        Dim Camp As Campaigns
        Dim checkTime As Date = Now

        ' check running campaigns
        Camp = Present()
        Dim DaysIntoPeriod As Double

        If Camp.RowCount > 0 Then
            Do

                ' Counts whole days since the start date. For example, start on the 1st and today
                ' the 15th gives Dif 14, so Weekly gives 14 Mod 7 = 0 and is due, BiWeekly is due,
                ' and Monthly gives 14 Mod 28 = 14 and is not due.
                Dim Dif As Integer = CInt(DateDiff(DateInterval.Day, Camp.FldStartDate, Now.Date))
                Select Case Camp.FldSchedule
                    Case Campaigns.Schedules.Daily
                        ' Any number Mod 1 is 0, so Daily campaigns are always due by day.
                        DaysIntoPeriod = Dif Mod 1
                    Case Campaigns.Schedules.Weekly
                        DaysIntoPeriod = Dif Mod 7
                    Case Campaigns.Schedules.BiWeekly
                        DaysIntoPeriod = Dif Mod 14
                    Case Campaigns.Schedules.Monthly
                        ' Monthly is counted as a fixed 28 days, not a calendar month.
                        DaysIntoPeriod = Dif Mod 28
                End Select

                ' DaysIntoPeriod keeps its value from the previous row when the schedule matches
                ' none of the cases.
                If DaysIntoPeriod = 0 Then
                    ' send
                    Dim cmpTime As Date = FormatDateTime(Camp.FldSubmissionTime, DateFormat.ShortTime)
                    Dim nowTime As Date = FormatDateTime(checkTime, DateFormat.ShortTime)
                    Dim DifInSubmissionTime As Integer = CInt(DateDiff(DateInterval.Minute, cmpTime, nowTime))
                    ' It matches when the submission minute is this one or one that has begun
                    ' since the last check.
                    If DifInSubmissionTime >= 0 AndAlso DifInSubmissionTime < DateDiff(DateInterval.Minute, _lastQueueCheck, checkTime) Then
                        _queCampaignsToRun.Enqueue(Camp.FldID)
                    End If
                End If
            Loop While Camp.MoveNext
        End If
        _lastQueueCheck = checkTime
        _tmrController.Enabled = True
    End Sub

    Private Sub runCampaign()
        ' check threads
        If ThreadsCounter < 3 Then
            If _queCampaignsToRun.Count > 0 Then
                ThreadsCounter += 1
                ' Dequeue returns Object, so CInt unboxes the stored ID.
                Dim ID As Integer = CInt(_queCampaignsToRun.Dequeue)
                Dim Frm As New frmLog
                Frm.ID = ID
                Frm.MdiParent = frmMainMDI
                Frm.Show(frmMainMDI.dockManager)
                Frm.BeginPosting()
            End If
        End If

    End Sub

    Private Function Present() As Campaigns
        Dim Camp As New Campaigns
        With Camp
            .Query.FlushWhereParameters()
            .Query.FlushAggregateParameters()

            ' Both bounds are inclusive. A campaign that starts or ends today counts as current.
            .Where.FldStartDate.Value = Now.Date
            .Where.FldStartDate.Operator = MyGeneration.dOOdads.WhereParameter.Operand.LessThanOrEqual
            .Where.FldEndDate.Value = Now.Date
            .Where.FldEndDate.Operator = MyGeneration.dOOdads.WhereParameter.Operand.GreaterThanOrEqual
            ' Load("AND") joins the Where conditions set above, so a row must meet every one.
            .Query.Load("AND")

        End With
        Return Camp
    End Function
    Private Function Past() As Campaigns
        Dim Camp As New Campaigns
        With Camp
            .Query.FlushWhereParameters()
            .Query.FlushAggregateParameters()

            .Where.FldEndDate.Value = Now.Date
            ' The comparison is strictly less than today, so a campaign ending today stays
            ' current, not past.
            .Where.FldEndDate.Operator = MyGeneration.dOOdads.WhereParameter.Operand.LessThan
            .Query.Load("AND")

        End With
        Return Camp
    End Function
    Private Function Future() As Campaigns
        Dim Camp As New Campaigns
        With Camp
            .Where.FldStartDate.Value = Now.Date
            ' The comparison is strictly greater than today, so a campaign starting today is
            ' current.
            .Where.FldStartDate.Operator = MyGeneration.dOOdads.WhereParameter.Operand.GreaterThan
            .Query.Load("AND")

        End With
        Return Camp
    End Function

    Private Sub RefreshToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshToolStripMenuItem.Click
        Try
            fillGroupedCampaigns()
            ' Besides rebuilding the list, this also queues any campaign that has come due since
            ' the last check.
            UpdateCampaignsQueue()
        Catch ex As Exception
            ErrorReport.errReporting(ex)
        End Try
    End Sub

 
End Class
