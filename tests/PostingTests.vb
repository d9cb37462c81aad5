Imports System.Reflection
Imports Talvavex
<TestFixture> Public Class PostingTests

    ''' <summary>Starts the campaign from the monitor's context menu, as the user does, and returns its posting window.</summary>
    Private Shared Function StartFromMonitor(ByVal title As String) As frmLog
        Dim mdi = Talvavex.My.MyProject.Forms.frmMainMDI
        If Not mdi.Visible Then mdi.Show()
        Dim monitor = Talvavex.My.MyProject.Forms.frmMain
        monitor.RefreshToolStripMenuItem.PerformClick()
        monitor.lstvCampaigns.SelectedItems.Clear()
        monitor.lstvCampaigns.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = title).Selected = True
        monitor.StartToolStripMenuItem.PerformClick()
        Return mdi.MdiChildren.OfType(Of frmLog)().Last()
    End Function

    Private Shared Function Log(ByVal frm As frmLog) As String
        ' The log lines are joined with line feeds so one Contains check can look through all of
        ' them.
        Return String.Join(vbLf, frm.lstLog.Items.Cast(Of String)())
    End Function

    <Test> Public Sub StartPostsTheCampaignIntoHistory()
        Dim id = Fixtures.NewCampaign("Bikes", Today, Today)
        ' The description holds &, +, = and an accented letter; the page check below expects it in
        ' HTML-encoded form.
        Dim description = "Bell & basket, 2+2 = 4, très bon"
        Fixtures.Link(id, Fixtures.NewAd("Red bike", description), Fixtures.NewAccount("bikes@example.org"), 22)
        Dim before = Talvavex.My.Settings.postingCounter
        Dim frm = StartFromMonitor("Bikes")
        ' The run must be over once the start returns: the log holds the line for site 22, ad and
        ' account, and ThreadsCounter is back to 0.
        StringAssert.Contains("London | 22 | Red bike | Ann Lee | ref ", Log(frm))
        Assert.AreEqual(0, frmMain.ThreadsCounter)
        ' The posting counter goes up by one for each run.
        Assert.AreEqual(before + 1, Talvavex.My.Settings.postingCounter)
        Dim hist As New PostHistory
        hist.Where.FldCamaignTitle.Value = "Bikes"
        Assert.IsTrue(hist.Query.Load())
        Assert.AreEqual("Red bike", hist.FldAdTitle)
        Assert.AreEqual("Ann Lee", hist.FldAccountName)
        ' Fetches the posted page at usrSearchURL plus the reference number stored in the history
        ' row.
        Dim page = New Net.WebClient().DownloadString(Talvavex.My.Settings.usrSearchURL & hist.FldRefNumber)
        StringAssert.Contains("<h1>Red bike</h1>", page)
        StringAssert.Contains(Net.WebUtility.HtmlEncode(description), page)
        ' The ad is priced per month and the account wants none of the site's options.
        StringAssert.Contains(" a month. Options: .", page)
    End Sub

    <Test> Public Sub SecondRunIsACopyAndAdWithoutDescriptionIsMissingAField()
        Dim id = Fixtures.NewCampaign("Sofas", Today, Today)
        Fixtures.Link(id, Fixtures.NewAd("Green sofa", "Seats three"), Fixtures.NewAccount("sofas@example.org"), 22)
        StartFromMonitor("Sofas")
        ' Starting the same campaign a second time logs AD_EXIST.
        StringAssert.Contains("AD_EXIST", Log(StartFromMonitor("Sofas")))
        id = Fixtures.NewCampaign("Lamps", Today, Today)
        ' The ad with an empty description logs MISSING_FIELD.
        Fixtures.Link(id, Fixtures.NewAd("Desk lamp", ""), Fixtures.NewAccount("lamps@example.org"), 22)
        StringAssert.Contains("MISSING_FIELD", Log(StartFromMonitor("Lamps")))
        id = Fixtures.NewCampaign("Videos", Today, Today)
        Dim adID = Fixtures.NewAd("Film night", "Popcorn")
        Dim ad As New Ads
        ' An ad whose YouTube URL the site does not accept also logs MISSING_FIELD, with the
        ' site's text about the URL.
        ad.LoadByPrimaryKey(adID) : ad.FldYouTubeURL = "http://example.org/clip" : ad.Save()
        Fixtures.Link(id, adID, Fixtures.NewAccount("videos@example.org"), 22)
        StringAssert.Contains("MISSING_FIELD: Sorry, that YouTube URL", Log(StartFromMonitor("Videos")))
        ' Runs that failed write no history rows.
        Dim hist As New PostHistory
        hist.Where.FldCamaignTitle.Value = "Lamps"
        Assert.IsFalse(hist.Query.Load())
        hist = New PostHistory
        hist.Where.FldCamaignTitle.Value = "Videos"
        Assert.IsFalse(hist.Query.Load())
    End Sub

    <Test> Public Sub SchedulerQueuesOnlyCampaignsDueThisMinute()
        Dim due As New List(Of Integer), notDue As New List(Of Integer)
        Dim sched = Sub(s As Campaigns.Schedules, daysAgo As Integer, isDue As Boolean)
                        ' Each campaign starts daysAgo days back, ends 30 days ahead and has the
                        ' current time as its submission time. Due cases: daily 3 days, weekly 14,
                        ' bi-weekly 14 and monthly 28; not due: weekly 8, bi-weekly 7 and monthly
                        ' 14.
                        Dim id = Fixtures.NewCampaign(s.ToString & daysAgo, Today.AddDays(-daysAgo), Today.AddDays(30), s, Now)
                        If isDue Then due.Add(id) Else notDue.Add(id)
                    End Sub
        sched(Campaigns.Schedules.Daily, 3, True)
        sched(Campaigns.Schedules.Weekly, 14, True)
        sched(Campaigns.Schedules.Weekly, 8, False)
        sched(Campaigns.Schedules.BiWeekly, 14, True)
        sched(Campaigns.Schedules.BiWeekly, 7, False)
        sched(Campaigns.Schedules.Monthly, 28, True)
        sched(Campaigns.Schedules.Monthly, 14, False)
        ' A daily campaign due five minutes from now must not be queued yet.
        Fixtures.NewCampaign("Daily later", Today, Today.AddDays(1), Campaigns.Schedules.Daily, Now.AddMinutes(5))
        Dim frm As New frmMain
        frm.Show()
        UI.Pump(200)
        ' Reads the private queue through reflection; the later steps change it through this same
        ' reference.
        Dim queued = DirectCast(GetType(frmMain).GetField("_queCampaignsToRun", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frm), Queue)
        Dim queue = queued.Cast(Of Integer)().ToList()
        CollectionAssert.IsSubsetOf(due, queue)
        CollectionAssert.IsEmpty(notDue.Intersect(queue))
        ' The probe's key minus one is taken as the key of "Daily later", which relies on keys
        ' being handed out one after another.
        Assert.IsFalse(queue.Contains(Fixtures.NewCampaign("probe", Today, Today) - 1))

        ' A tick starts one queued campaign, and none while three runs are going.
        Dim tick = GetType(frmMain).GetMethod("_tmrController_Tick", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim logs = Function() Talvavex.My.MyProject.Forms.frmMainMDI.MdiChildren.OfType(Of frmLog)().Count()
        Dim before = logs()
        ' A value of 3 must keep the tick from starting anything.
        frmMain.ThreadsCounter = 3

        ' A tick that comes late still queues a campaign due in the minute it skipped.
        Dim late = Fixtures.NewCampaign("Daily skipped minute", Today, Today.AddDays(1), Campaigns.Schedules.Daily, Now.AddMinutes(-1))
        ' Moving the last check two minutes back makes the minute one minute ago fall inside the
        ' span this tick looks at.
        GetType(frmMain).GetField("_lastQueueCheck", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(frm, Now.AddMinutes(-2))
        tick.Invoke(frm, {Nothing, EventArgs.Empty})
        CollectionAssert.Contains(queued, late)

        ' A check that fails leaves the timer running.
        UI.Messages.Clear()
        Fixtures.NewCampaign("Bad time", Today, Today)
        ' The text 'soon' cannot be read as a time, so the check fails. The Finally deletes the
        ' row so later ticks and tests do not fail on it.
        Fixtures.Sql("UPDATE tblCampaigns SET fldSubmissionTime = 'soon' WHERE fldTitle = 'Bad time'")
        Try
            tick.Invoke(frm, {Nothing, EventArgs.Empty})
            UI.Pump(300)
        Finally
            Fixtures.Sql("DELETE FROM tblCampaigns WHERE fldTitle = 'Bad time'")
        End Try
        ' The failure is reported once and the controller timer keeps running.
        Assert.AreEqual(1, UI.Messages.Count)
        Assert.IsTrue(frm._tmrController.Enabled)
        ' The queue is cut down to one due campaign, so the next two ticks have exactly one
        ' campaign to start.
        queued.Clear()
        queued.Enqueue(due(0))
        tick.Invoke(frm, {Nothing, EventArgs.Empty})
        Assert.AreEqual(before, logs())
        frmMain.ThreadsCounter = 0
        tick.Invoke(frm, {Nothing, EventArgs.Empty})
        ' With the counter at 0, one new posting window opens, and the counter is back to 0 once
        ' the run is over.
        Assert.AreEqual(before + 1, logs())
        Assert.AreEqual(0, frmMain.ThreadsCounter)
        ' The timer is stopped so that it does not tick during later tests.
        frm._tmrController.Enabled = False
        frm.Dispose()
    End Sub

    <Test> Public Sub TrialOverRefusesStartAndEnqueue()
        Dim id = Fixtures.NewCampaign("After trial", Today, Today)
        Fixtures.Link(id, Fixtures.NewAd("Old chair", "Wooden"), Fixtures.NewAccount("trial@example.org"), 22)
        Dim saved = Talvavex.My.Settings.postingCounter
        ' Setting the counter to 11 is expected to mean the trial is over; the Finally puts back
        ' the saved value.
        Talvavex.My.Settings.postingCounter = 11
        Try
            Dim mdi = Talvavex.My.MyProject.Forms.frmMainMDI
            Dim windows = mdi.MdiChildren.OfType(Of frmLog)().Count()
            UI.Messages.Clear()
            Dim monitor = Talvavex.My.MyProject.Forms.frmMain
            ' "Bikes" is the campaign made in StartPostsTheCampaignIntoHistory.
            monitor.lstvCampaigns.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "Bikes").Selected = True
            Dim opened = Fixtures.Opened(Sub()
                                             monitor.StartToolStripMenuItem.PerformClick()
                                             monitor.EnqueuToolStripMenuItem.PerformClick()
                                         End Sub)
            ' Both Start and Enqueue must open the egyProducts setting, which gives two lines from
            ' the stub.
            Assert.AreEqual(Talvavex.My.Settings.egyProducts & vbLf & Talvavex.My.Settings.egyProducts, opened)
            Assert.AreEqual(2, UI.Messages.Where(Function(m) m = Talvavex.My.Resources.msgTrialPeriod).Count())
            ' Neither click opened a posting window, and the selected campaign was not queued.
            Assert.AreEqual(windows, mdi.MdiChildren.OfType(Of frmLog)().Count())
            Dim queue = DirectCast(GetType(frmMain).GetField("_queCampaignsToRun", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(monitor), Queue)
            Assert.IsFalse(queue.Contains(CInt(monitor.lstvCampaigns.SelectedItems(0).SubItems(0).Tag)))
        Finally
            Talvavex.My.Settings.postingCounter = saved
            ' The timer is stopped so that it does not tick during later tests.
            Talvavex.My.MyProject.Forms.frmMain._tmrController.Enabled = False
        End Try
    End Sub
End Class
