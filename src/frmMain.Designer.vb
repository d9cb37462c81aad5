<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits WeifenLuo.WinFormsUI.Content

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.prgCampaign = New System.Windows.Forms.PropertyGrid
        Me.lstvCampaigns = New System.Windows.Forms.ListView
        Me.colTitle = New System.Windows.Forms.ColumnHeader
        Me.conCampaigns = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.StartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.EnqueuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.btnRefreshCampaigns = New System.Windows.Forms.ToolStripButton
        Me.btnManageCampaigns = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btnShrink = New System.Windows.Forms.ToolStripButton
        Me.spltCampaigns = New System.Windows.Forms.SplitContainer
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me._tmrController = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.RefreshToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.conCampaigns.SuspendLayout()
        Me.spltCampaigns.Panel1.SuspendLayout()
        Me.spltCampaigns.Panel2.SuspendLayout()
        Me.spltCampaigns.SuspendLayout()
        Me.SuspendLayout()
        '
        'prgCampaign
        '
        Me.prgCampaign.Dock = System.Windows.Forms.DockStyle.Fill
        Me.prgCampaign.Location = New System.Drawing.Point(2, 2)
        Me.prgCampaign.Name = "prgCampaign"
        Me.prgCampaign.Size = New System.Drawing.Size(380, 381)
        Me.prgCampaign.TabIndex = 6
        '
        'lstvCampaigns
        '
        Me.lstvCampaigns.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.lstvCampaigns.BackColor = System.Drawing.Color.LemonChiffon
        Me.lstvCampaigns.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colTitle})
        Me.lstvCampaigns.ContextMenuStrip = Me.conCampaigns
        Me.lstvCampaigns.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstvCampaigns.FullRowSelect = True
        Me.lstvCampaigns.GridLines = True
        Me.lstvCampaigns.HideSelection = False
        Me.lstvCampaigns.HotTracking = True
        Me.lstvCampaigns.HoverSelection = True
        Me.lstvCampaigns.Location = New System.Drawing.Point(2, 2)
        Me.lstvCampaigns.MultiSelect = False
        Me.lstvCampaigns.Name = "lstvCampaigns"
        Me.lstvCampaigns.Size = New System.Drawing.Size(270, 381)
        Me.lstvCampaigns.TabIndex = 4
        Me.lstvCampaigns.UseCompatibleStateImageBehavior = False
        Me.lstvCampaigns.View = System.Windows.Forms.View.Details
        '
        'colTitle
        '
        Me.colTitle.Text = "Title"
        Me.colTitle.Width = 500
        '
        'conCampaigns
        '
        Me.conCampaigns.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StartToolStripMenuItem, Me.ToolStripSeparator2, Me.EnqueuToolStripMenuItem, Me.ToolStripMenuItem1, Me.RefreshToolStripMenuItem})
        Me.conCampaigns.Name = "conCampaigns"
        Me.conCampaigns.Size = New System.Drawing.Size(153, 104)
        '
        'StartToolStripMenuItem
        '
        Me.StartToolStripMenuItem.Name = "StartToolStripMenuItem"
        Me.StartToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.StartToolStripMenuItem.Text = "Start"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(149, 6)
        '
        'EnqueuToolStripMenuItem
        '
        Me.EnqueuToolStripMenuItem.Name = "EnqueuToolStripMenuItem"
        Me.EnqueuToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.EnqueuToolStripMenuItem.Text = "Enqueue"
        '
        'btnRefreshCampaigns
        '
        Me.btnRefreshCampaigns.Image = CType(resources.GetObject("btnRefreshCampaigns.Image"), System.Drawing.Image)
        Me.btnRefreshCampaigns.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRefreshCampaigns.Name = "btnRefreshCampaigns"
        Me.btnRefreshCampaigns.Size = New System.Drawing.Size(116, 22)
        Me.btnRefreshCampaigns.Text = "RefreshCampaigns"
        '
        'btnManageCampaigns
        '
        Me.btnManageCampaigns.Image = CType(resources.GetObject("btnManageCampaigns.Image"), System.Drawing.Image)
        Me.btnManageCampaigns.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnManageCampaigns.Name = "btnManageCampaigns"
        Me.btnManageCampaigns.Size = New System.Drawing.Size(121, 22)
        Me.btnManageCampaigns.Text = "Manage Campaigns"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btnShrink
        '
        Me.btnShrink.Image = CType(resources.GetObject("btnShrink.Image"), System.Drawing.Image)
        Me.btnShrink.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnShrink.Name = "btnShrink"
        Me.btnShrink.Size = New System.Drawing.Size(99, 22)
        Me.btnShrink.Text = "Minimal Screen"
        '
        'spltCampaigns
        '
        Me.spltCampaigns.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltCampaigns.Location = New System.Drawing.Point(2, 2)
        Me.spltCampaigns.Name = "spltCampaigns"
        '
        'spltCampaigns.Panel1
        '
        Me.spltCampaigns.Panel1.Controls.Add(Me.lstvCampaigns)
        Me.spltCampaigns.Panel1.Padding = New System.Windows.Forms.Padding(2)
        '
        'spltCampaigns.Panel2
        '
        Me.spltCampaigns.Panel2.Controls.Add(Me.prgCampaign)
        Me.spltCampaigns.Panel2.Padding = New System.Windows.Forms.Padding(2)
        Me.spltCampaigns.Size = New System.Drawing.Size(662, 385)
        Me.spltCampaigns.SplitterDistance = 274
        Me.spltCampaigns.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(38, 92)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Account:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(31, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Adv. Title:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(32, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Category:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(44, 29)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(44, 13)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Region:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(7, 8)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(81, 13)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Campaign Title:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(-55, -22)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(38, 13)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Label4"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(149, 6)
        '
        'RefreshToolStripMenuItem
        '
        Me.RefreshToolStripMenuItem.Name = "RefreshToolStripMenuItem"
        Me.RefreshToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.RefreshToolStripMenuItem.Text = "Refresh"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(666, 389)
        Me.Controls.Add(Me.spltCampaigns)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.HideOnClose = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.ShowHint = WeifenLuo.WinFormsUI.DockState.Document
        Me.Text = "Monitor Campaigns"
        Me.conCampaigns.ResumeLayout(False)
        Me.spltCampaigns.Panel1.ResumeLayout(False)
        Me.spltCampaigns.Panel2.ResumeLayout(False)
        Me.spltCampaigns.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lstvCampaigns As System.Windows.Forms.ListView
    Friend WithEvents colTitle As System.Windows.Forms.ColumnHeader
    Friend WithEvents prgCampaign As System.Windows.Forms.PropertyGrid
    Friend WithEvents spltCampaigns As System.Windows.Forms.SplitContainer
    Friend WithEvents btnRefreshCampaigns As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnManageCampaigns As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnShrink As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents conCampaigns As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents StartToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EnqueuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _tmrController As System.Windows.Forms.Timer
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RefreshToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
