<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmManageAds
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmManageAds))
        Me.lstvDetails = New System.Windows.Forms.ListView()
        Me.colTitle = New System.Windows.Forms.ColumnHeader()
        Me.colDescription = New System.Windows.Forms.ColumnHeader()
        Me.ConMnuMain = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SelectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NoneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InvertToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.RefreshToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CreateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSelectAll = New System.Windows.Forms.ToolStripButton()
        Me.mnuDeselect = New System.Windows.Forms.ToolStripButton()
        Me.mnuInvert = New System.Windows.Forms.ToolStripButton()
        Me.mnuSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAdd = New System.Windows.Forms.ToolStripButton()
        Me.mnuDelete = New System.Windows.Forms.ToolStripButton()
        Me.mnuUpdate = New System.Windows.Forms.ToolStripButton()
        Me.mnuRefresh = New System.Windows.Forms.ToolStripButton()
        Me.tbarMain = New System.Windows.Forms.ToolStrip()
        Me.btnClose = New System.Windows.Forms.ToolStripButton()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.PropGrid = New System.Windows.Forms.PropertyGrid()
        Me.conMnuPropGrid = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CollapseAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExpandAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConMnuMain.SuspendLayout()
        Me.tbarMain.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.conMnuPropGrid.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstvDetails
        '
        Me.lstvDetails.BackColor = System.Drawing.Color.LemonChiffon
        Me.lstvDetails.CheckBoxes = True
        Me.lstvDetails.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colTitle, Me.colDescription})
        Me.lstvDetails.ContextMenuStrip = Me.ConMnuMain
        Me.lstvDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstvDetails.FullRowSelect = True
        Me.lstvDetails.GridLines = True
        Me.lstvDetails.Location = New System.Drawing.Point(0, 0)
        Me.lstvDetails.MultiSelect = False
        Me.lstvDetails.Name = "lstvDetails"
        Me.lstvDetails.Size = New System.Drawing.Size(400, 297)
        Me.lstvDetails.TabIndex = 134
        Me.lstvDetails.UseCompatibleStateImageBehavior = False
        Me.lstvDetails.View = System.Windows.Forms.View.Details
        '
        'colTitle
        '
        Me.colTitle.Text = "Title"
        Me.colTitle.Width = 200
        '
        'colDescription
        '
        Me.colDescription.Text = "Description"
        Me.colDescription.Width = 250
        '
        'ConMnuMain
        '
        Me.ConMnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectToolStripMenuItem, Me.ToolStripSeparator2, Me.RefreshToolStripMenuItem, Me.ToolStripSeparator1, Me.CreateToolStripMenuItem, Me.DeleteToolStripMenuItem, Me.UpdateToolStripMenuItem})
        Me.ConMnuMain.Name = "ConMnuMain"
        Me.ConMnuMain.Size = New System.Drawing.Size(113, 126)
        '
        'SelectToolStripMenuItem
        '
        Me.SelectToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AllToolStripMenuItem, Me.NoneToolStripMenuItem, Me.InvertToolStripMenuItem})
        Me.SelectToolStripMenuItem.Name = "SelectToolStripMenuItem"
        Me.SelectToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.SelectToolStripMenuItem.Text = "Select"
        '
        'AllToolStripMenuItem
        '
        Me.AllToolStripMenuItem.Image = My.Resources.Resources.imgSelectAllEnable
        Me.AllToolStripMenuItem.Name = "AllToolStripMenuItem"
        Me.AllToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.AllToolStripMenuItem.Text = "All"
        '
        'NoneToolStripMenuItem
        '
        Me.NoneToolStripMenuItem.Image = My.Resources.Resources.imgDeSelectAllEn
        Me.NoneToolStripMenuItem.Name = "NoneToolStripMenuItem"
        Me.NoneToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.NoneToolStripMenuItem.Text = "De-Select All"
        '
        'InvertToolStripMenuItem
        '
        Me.InvertToolStripMenuItem.Image = My.Resources.Resources.imgInvertSelectionEnable
        Me.InvertToolStripMenuItem.Name = "InvertToolStripMenuItem"
        Me.InvertToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.InvertToolStripMenuItem.Text = "Invert Selection"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(109, 6)
        '
        'RefreshToolStripMenuItem
        '
        Me.RefreshToolStripMenuItem.Image = My.Resources.Resources.imgAdsRefreshEn
        Me.RefreshToolStripMenuItem.Name = "RefreshToolStripMenuItem"
        Me.RefreshToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.RefreshToolStripMenuItem.Text = "Refresh"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(109, 6)
        '
        'CreateToolStripMenuItem
        '
        Me.CreateToolStripMenuItem.Image = My.Resources.Resources.imgAdsNewEn
        Me.CreateToolStripMenuItem.Name = "CreateToolStripMenuItem"
        Me.CreateToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.CreateToolStripMenuItem.Text = "Create"
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Image = My.Resources.Resources.imgAdsDeleteEn
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'UpdateToolStripMenuItem
        '
        Me.UpdateToolStripMenuItem.Image = My.Resources.Resources.imgAdsEditEn
        Me.UpdateToolStripMenuItem.Name = "UpdateToolStripMenuItem"
        Me.UpdateToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.UpdateToolStripMenuItem.Text = "Update"
        '
        'mnuSelectAll
        '
        Me.mnuSelectAll.Image = My.Resources.Resources.imgSelectAllEnable
        Me.mnuSelectAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuSelectAll.Name = "mnuSelectAll"
        Me.mnuSelectAll.Size = New System.Drawing.Size(70, 22)
        Me.mnuSelectAll.Text = "Select All"
        '
        'mnuDeselect
        '
        Me.mnuDeselect.Image = My.Resources.Resources.imgDeSelectAllEn
        Me.mnuDeselect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuDeselect.Name = "mnuDeselect"
        Me.mnuDeselect.Size = New System.Drawing.Size(87, 22)
        Me.mnuDeselect.Text = "De-Select All"
        '
        'mnuInvert
        '
        Me.mnuInvert.Image = My.Resources.Resources.imgInvertSelectionEnable
        Me.mnuInvert.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuInvert.Name = "mnuInvert"
        Me.mnuInvert.Size = New System.Drawing.Size(103, 22)
        Me.mnuInvert.Text = "Invert Selection"
        '
        'mnuSeparator
        '
        Me.mnuSeparator.Name = "mnuSeparator"
        Me.mnuSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'mnuAdd
        '
        Me.mnuAdd.Image = My.Resources.Resources.imgAdsNewEn
        Me.mnuAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuAdd.Name = "mnuAdd"
        Me.mnuAdd.Size = New System.Drawing.Size(60, 22)
        Me.mnuAdd.Text = "Create"
        '
        'mnuDelete
        '
        Me.mnuDelete.Image = My.Resources.Resources.imgAdsDeleteEn
        Me.mnuDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuDelete.Name = "mnuDelete"
        Me.mnuDelete.Size = New System.Drawing.Size(58, 22)
        Me.mnuDelete.Text = "Delete"
        '
        'mnuUpdate
        '
        Me.mnuUpdate.Image = My.Resources.Resources.imgAdsEditEn
        Me.mnuUpdate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuUpdate.Name = "mnuUpdate"
        Me.mnuUpdate.Size = New System.Drawing.Size(62, 22)
        Me.mnuUpdate.Text = "Update"
        '
        'mnuRefresh
        '
        Me.mnuRefresh.Image = My.Resources.Resources.imgAdsRefreshEn
        Me.mnuRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuRefresh.Name = "mnuRefresh"
        Me.mnuRefresh.Size = New System.Drawing.Size(65, 22)
        Me.mnuRefresh.Text = "Refresh"
        '
        'tbarMain
        '
        Me.tbarMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSelectAll, Me.mnuDeselect, Me.mnuInvert, Me.mnuSeparator, Me.mnuAdd, Me.mnuDelete, Me.mnuUpdate, Me.mnuRefresh, Me.btnClose})
        Me.tbarMain.Location = New System.Drawing.Point(2, 2)
        Me.tbarMain.Name = "tbarMain"
        Me.tbarMain.Size = New System.Drawing.Size(681, 25)
        Me.tbarMain.TabIndex = 141
        Me.tbarMain.Text = "ToolStrip1"
        '
        'btnClose
        '
        Me.btnClose.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnClose.Image = My.Resources.Resources.imgExitEnable
        Me.btnClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(23, 22)
        Me.btnClose.Text = "Close"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(2, 27)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.lstvDetails)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.PropGrid)
        Me.SplitContainer1.Size = New System.Drawing.Size(681, 297)
        Me.SplitContainer1.SplitterDistance = 400
        Me.SplitContainer1.TabIndex = 142
        '
        'PropGrid
        '
        Me.PropGrid.ContextMenuStrip = Me.conMnuPropGrid
        Me.PropGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PropGrid.Location = New System.Drawing.Point(0, 0)
        Me.PropGrid.Name = "PropGrid"
        Me.PropGrid.Size = New System.Drawing.Size(277, 297)
        Me.PropGrid.TabIndex = 0
        '
        'conMnuPropGrid
        '
        Me.conMnuPropGrid.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CollapseAllToolStripMenuItem, Me.ExpandAllToolStripMenuItem})
        Me.conMnuPropGrid.Name = "conMnuPropGrid"
        Me.conMnuPropGrid.Size = New System.Drawing.Size(129, 48)
        '
        'CollapseAllToolStripMenuItem
        '
        Me.CollapseAllToolStripMenuItem.Name = "CollapseAllToolStripMenuItem"
        Me.CollapseAllToolStripMenuItem.Size = New System.Drawing.Size(128, 22)
        Me.CollapseAllToolStripMenuItem.Text = "Collapse All"
        '
        'ExpandAllToolStripMenuItem
        '
        Me.ExpandAllToolStripMenuItem.Name = "ExpandAllToolStripMenuItem"
        Me.ExpandAllToolStripMenuItem.Size = New System.Drawing.Size(128, 22)
        Me.ExpandAllToolStripMenuItem.Text = "Expand All"
        '
        'frmManageAds
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(685, 326)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.tbarMain)
        Me.HideOnClose = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(50, 500)
        Me.Name = "frmManageAds"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.ShowHint = WeifenLuo.WinFormsUI.DockState.Document
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Manage Ads"
        Me.ConMnuMain.ResumeLayout(False)
        Me.tbarMain.ResumeLayout(False)
        Me.tbarMain.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.conMnuPropGrid.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuSelectAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuDeselect As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuInvert As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuUpdate As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents ConMnuMain As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SelectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NoneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InvertToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CreateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RefreshToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnClose As System.Windows.Forms.ToolStripButton
    Protected WithEvents tbarMain As System.Windows.Forms.ToolStrip
    Public WithEvents lstvDetails As System.Windows.Forms.ListView
    Public WithEvents colTitle As System.Windows.Forms.ColumnHeader
    Public WithEvents colDescription As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents PropGrid As System.Windows.Forms.PropertyGrid
    Friend WithEvents conMnuPropGrid As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CollapseAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExpandAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
End Class
