Imports WeifenLuo.WinFormsUI

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPostHistory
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPostHistory))
        Me.lstvHistory = New System.Windows.Forms.ListView
        Me.colRef = New System.Windows.Forms.ColumnHeader
        Me.colTitle = New System.Windows.Forms.ColumnHeader
        Me.colName = New System.Windows.Forms.ColumnHeader
        Me.colCampaign = New System.Windows.Forms.ColumnHeader
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.toolStripTop = New System.Windows.Forms.ToolStrip
        Me.mnuSelectAll = New System.Windows.Forms.ToolStripButton
        Me.mnuDeselect = New System.Windows.Forms.ToolStripButton
        Me.mnuInvert = New System.Windows.Forms.ToolStripButton
        Me.mnuSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.mnuDelete = New System.Windows.Forms.ToolStripButton
        Me.mnuGoTo = New System.Windows.Forms.ToolStripButton
        Me.mnuClose = New System.Windows.Forms.ToolStripButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnView = New System.Windows.Forms.Button
        Me.dtTo = New System.Windows.Forms.DateTimePicker
        Me.dtFrom = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.progRef = New System.Windows.Forms.ToolStripProgressBar
        Me.lblPercentage = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblTotal = New System.Windows.Forms.ToolStripStatusLabel
        Me.ErrProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.toolStripTop.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.ErrProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lstvHistory
        '
        Me.lstvHistory.BackColor = System.Drawing.SystemColors.Info
        Me.lstvHistory.CheckBoxes = True
        Me.lstvHistory.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colRef, Me.colTitle, Me.colName, Me.colCampaign})
        Me.lstvHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstvHistory.FullRowSelect = True
        Me.lstvHistory.GridLines = True
        Me.lstvHistory.Location = New System.Drawing.Point(0, 58)
        Me.lstvHistory.Name = "lstvHistory"
        Me.lstvHistory.Size = New System.Drawing.Size(582, 375)
        Me.lstvHistory.TabIndex = 0
        Me.lstvHistory.UseCompatibleStateImageBehavior = False
        Me.lstvHistory.View = System.Windows.Forms.View.Details
        '
        'colRef
        '
        Me.colRef.Text = "Reference Number"
        Me.colRef.Width = 175
        '
        'colTitle
        '
        Me.colTitle.Text = "Title"
        Me.colTitle.Width = 100
        '
        'colName
        '
        Me.colName.Text = "Account"
        Me.colName.Width = 162
        '
        'colCampaign
        '
        Me.colCampaign.Text = "Campaign"
        Me.colCampaign.Width = 120
        '
        'toolStripTop
        '
        Me.toolStripTop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSelectAll, Me.mnuDeselect, Me.mnuInvert, Me.mnuSeparator, Me.mnuDelete, Me.mnuGoTo, Me.mnuClose})
        Me.toolStripTop.Location = New System.Drawing.Point(0, 0)
        Me.toolStripTop.Name = "toolStripTop"
        Me.toolStripTop.Size = New System.Drawing.Size(582, 25)
        Me.toolStripTop.TabIndex = 142
        Me.toolStripTop.Text = "ToolStrip1"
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
        Me.mnuDeselect.Size = New System.Drawing.Size(86, 22)
        Me.mnuDeselect.Text = "De Select All"
        '
        'mnuInvert
        '
        Me.mnuInvert.Image = My.Resources.Resources.imgInvertSelectionEnable
        Me.mnuInvert.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuInvert.Name = "mnuInvert"
        Me.mnuInvert.Size = New System.Drawing.Size(110, 22)
        Me.mnuInvert.Text = "Inverse Selection"
        '
        'mnuSeparator
        '
        Me.mnuSeparator.Name = "mnuSeparator"
        Me.mnuSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'mnuDelete
        '
        Me.mnuDelete.Image = My.Resources.Resources.imgAdsDeleteEn
        Me.mnuDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuDelete.Name = "mnuDelete"
        Me.mnuDelete.Size = New System.Drawing.Size(58, 22)
        Me.mnuDelete.Text = "Delete"
        '
        'mnuGoTo
        '
        Me.mnuGoTo.Image = My.Resources.Resources.imgGoTo
        Me.mnuGoTo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuGoTo.Name = "mnuGoTo"
        Me.mnuGoTo.Size = New System.Drawing.Size(55, 22)
        Me.mnuGoTo.Text = "Go To"
        '
        'mnuClose
        '
        Me.mnuClose.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnuClose.Image = My.Resources.Resources.imgExitEnable
        Me.mnuClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuClose.Name = "mnuClose"
        Me.mnuClose.Size = New System.Drawing.Size(23, 22)
        Me.mnuClose.Text = "Close"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.Controls.Add(Me.btnView)
        Me.Panel1.Controls.Add(Me.dtTo)
        Me.Panel1.Controls.Add(Me.dtFrom)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 25)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(582, 33)
        Me.Panel1.TabIndex = 143
        '
        'btnView
        '
        Me.btnView.Image = My.Resources.Resources.imgView
        Me.btnView.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnView.Location = New System.Drawing.Point(431, 3)
        Me.btnView.Name = "btnView"
        Me.btnView.Size = New System.Drawing.Size(60, 25)
        Me.btnView.TabIndex = 4
        Me.btnView.Text = "View"
        Me.btnView.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnView.UseVisualStyleBackColor = True
        '
        'dtTo
        '
        Me.dtTo.Checked = False
        Me.dtTo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtTo.Location = New System.Drawing.Point(274, 5)
        Me.dtTo.Name = "dtTo"
        Me.dtTo.ShowCheckBox = True
        Me.dtTo.Size = New System.Drawing.Size(109, 20)
        Me.dtTo.TabIndex = 3
        '
        'dtFrom
        '
        Me.dtFrom.Checked = False
        Me.dtFrom.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtFrom.Location = New System.Drawing.Point(91, 5)
        Me.dtFrom.Name = "dtFrom"
        Me.dtFrom.ShowCheckBox = True
        Me.dtFrom.Size = New System.Drawing.Size(109, 20)
        Me.dtFrom.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(245, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(23, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "To:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(50, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "From:"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.progRef, Me.lblPercentage, Me.ToolStripStatusLabel1, Me.lblTotal})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 433)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(582, 22)
        Me.StatusStrip1.TabIndex = 144
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'progRef
        '
        Me.progRef.Name = "progRef"
        Me.progRef.Size = New System.Drawing.Size(200, 16)
        Me.progRef.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        '
        'lblPercentage
        '
        Me.lblPercentage.Name = "lblPercentage"
        Me.lblPercentage.Size = New System.Drawing.Size(24, 17)
        Me.lblPercentage.Text = "0%"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(35, 17)
        Me.ToolStripStatusLabel1.Text = "Total:"
        '
        'lblTotal
        '
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(13, 17)
        Me.lblTotal.Text = "0"
        '
        'ErrProvider
        '
        Me.ErrProvider.ContainerControl = Me
        '
        'frmPostHistory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(582, 455)
        Me.Controls.Add(Me.lstvHistory)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.toolStripTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPostHistory"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Post History"
        Me.toolStripTop.ResumeLayout(False)
        Me.toolStripTop.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.ErrProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents colRef As System.Windows.Forms.ColumnHeader
    Friend WithEvents colTitle As System.Windows.Forms.ColumnHeader
    Friend WithEvents colName As System.Windows.Forms.ColumnHeader
    Friend WithEvents colCampaign As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents toolStripTop As System.Windows.Forms.ToolStrip
    Friend WithEvents mnuSelectAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuDeselect As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuInvert As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuGoTo As System.Windows.Forms.ToolStripButton
    Friend WithEvents lstvHistory As System.Windows.Forms.ListView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents mnuClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnView As System.Windows.Forms.Button
    Friend WithEvents dtTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents progRef As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents lblPercentage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblTotal As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ErrProvider As System.Windows.Forms.ErrorProvider
End Class
