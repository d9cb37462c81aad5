<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainMDI
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mnuMain = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuWindows = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMonitorCampaigns = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuManageAds = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuManageAccounts = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuManageCampaigns = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuManageRepository = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPostHistory = New System.Windows.Forms.ToolStripMenuItem
        Me.dockManager = New WeifenLuo.WinFormsUI.DockManager
        Me.mnuMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuWindows})
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Text = "mnuMain"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Text = "&File"
        '
        'mnuExit
        '
        Me.mnuExit.Image = My.Resources.imgExitEnable
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Text = "E&xit"
        '
        'mnuWindows
        '
        Me.mnuWindows.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMonitorCampaigns, Me.mnuManageAds, Me.mnuManageAccounts, Me.mnuManageCampaigns, Me.mnuManageRepository, Me.mnuPostHistory})
        Me.mnuWindows.Name = "mnuWindows"
        Me.mnuWindows.Text = "&Windows"
        '
        'mnuMonitorCampaigns
        '
        Me.mnuMonitorCampaigns.Image = My.Resources.imgMonitor
        Me.mnuMonitorCampaigns.Name = "mnuMonitorCampaigns"
        Me.mnuMonitorCampaigns.Text = "&Monitor Campaigns"
        '
        'mnuManageAds
        '
        Me.mnuManageAds.Image = My.Resources.imgAdsOpenEn
        Me.mnuManageAds.Name = "mnuManageAds"
        Me.mnuManageAds.Text = "Manage &Ads"
        '
        'mnuManageAccounts
        '
        Me.mnuManageAccounts.Image = My.Resources.imgAccountOpenEn
        Me.mnuManageAccounts.Name = "mnuManageAccounts"
        Me.mnuManageAccounts.Text = "Manage A&ccounts"
        '
        'mnuManageCampaigns
        '
        Me.mnuManageCampaigns.Image = My.Resources.imgCampaignOpenEn
        Me.mnuManageCampaigns.Name = "mnuManageCampaigns"
        Me.mnuManageCampaigns.Text = "Manage &Campaigns"
        '
        'mnuManageRepository
        '
        Me.mnuManageRepository.Image = My.Resources.imgRepositoryOpenEn
        Me.mnuManageRepository.Name = "mnuManageRepository"
        Me.mnuManageRepository.Text = "Manage &Repository"
        '
        'mnuPostHistory
        '
        Me.mnuPostHistory.Image = My.Resources.imgPostHistoryEn
        Me.mnuPostHistory.Name = "mnuPostHistory"
        Me.mnuPostHistory.Text = "&Post History"
        '
        'dockManager
        '
        Me.dockManager.Name = "dockManager"
        Me.dockManager.Size = New System.Drawing.Size(0, 0)
        '
        'frmMainMDI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 600)
        Me.Controls.Add(Me.dockManager)
        Me.Controls.Add(Me.mnuMain)
        Me.Icon = My.Resources.eztalvavex
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.mnuMain
        Me.Name = "frmMainMDI"
        Me.Text = "Talvavex"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWindows As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMonitorCampaigns As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuManageAds As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuManageAccounts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuManageCampaigns As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuManageRepository As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPostHistory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dockManager As WeifenLuo.WinFormsUI.DockManager
End Class
