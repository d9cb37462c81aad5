Imports Talvavex
<TestFixture> Public Class AppStartTests

    <Test> Public Sub StartOpensMonitorAndMenuOpensEachWindow()
        Dim opened As New List(Of String)
        Dim parentIsMdi, monitorInMdi As Boolean, monitorState As FormWindowState
        ' The timer is started before Main, which keeps running the program until it exits. Its
        ' Tick does all the checks from inside the running program and then exits it, which lets
        ' Main return so the assertions below can run.
        Dim check As New Timer With {.Interval = 1500}
        AddHandler check.Tick,
            Sub()
                check.Stop()
                Dim mdi As frmMainMDI = Talvavex.My.MyProject.Forms.frmMainMDI
                parentIsMdi = mdi.IsMdiContainer
                monitorInMdi = Talvavex.My.MyProject.Forms.frmMain.Visible AndAlso Talvavex.My.MyProject.Forms.frmMain.MdiParent Is mdi
                monitorState = Talvavex.My.MyProject.Forms.frmMain.WindowState
                ' Each item in the Windows menu is clicked in turn, and the caption of the MDI
                ' child it activates is recorded, so the expected list below follows the menu's
                ' item order.
                For Each item As ToolStripMenuItem In mdi.mnuWindows.DropDownItems
                    item.PerformClick()
                    Application.DoEvents()
                    opened.Add(mdi.ActiveMdiChild.Text)
                Next
                ' Without Exit, Main never returns and the test hangs.
                mdi.mnuExit.PerformClick()
            End Sub
        check.Start()
        Talvavex.My.MyApplication.Main(New String() {})
        Assert.IsTrue(parentIsMdi)
        Assert.IsTrue(monitorInMdi)
        Assert.AreEqual(FormWindowState.Maximized, monitorState)
        CollectionAssert.AreEqual({"Monitor Campaigns", "Manage Ads", "Manage Accounts", "Manage Campaigns", "Manage Repository", "Post History"}, opened)
    End Sub
End Class
