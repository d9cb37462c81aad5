<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCreateCampaigns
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.lblStartDate = New System.Windows.Forms.Label()
        Me.dtpStartDate = New System.Windows.Forms.DateTimePicker()
        Me.lblEndDate = New System.Windows.Forms.Label()
        Me.dtpEndDate = New System.Windows.Forms.DateTimePicker()
        Me.lblSubmissionTime = New System.Windows.Forms.Label()
        Me.dtpSubmissionTime = New System.Windows.Forms.DateTimePicker()
        Me.lblSchedule = New System.Windows.Forms.Label()
        Me.cboSchedule = New System.Windows.Forms.ComboBox()
        Me.lblIntervalBetweenPosts = New System.Windows.Forms.Label()
        Me.nudIntervalBetweenPosts = New System.Windows.Forms.NumericUpDown()
        Me.lblAds = New System.Windows.Forms.Label()
        Me.clbAds = New System.Windows.Forms.CheckedListBox()
        Me.lblAccounts = New System.Windows.Forms.Label()
        Me.clbAccounts = New System.Windows.Forms.CheckedListBox()
        Me.lblCategories = New System.Windows.Forms.Label()
        Me.tvCategories = New System.Windows.Forms.TreeView()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.nudIntervalBetweenPosts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Text = "Title:"
        Me.lblTitle.Location = New System.Drawing.Point(12, 15)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.TabIndex = 0
        '
        'txtTitle
        '
        Me.txtTitle.MaxLength = 255
        Me.txtTitle.Location = New System.Drawing.Point(140, 12)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(300, 20)
        Me.txtTitle.TabIndex = 1
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Text = "Description:"
        Me.lblDescription.Location = New System.Drawing.Point(12, 41)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.TabIndex = 2
        '
        'txtDescription
        '
        Me.txtDescription.Multiline = True
        Me.txtDescription.AcceptsReturn = True
        Me.txtDescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDescription.Location = New System.Drawing.Point(140, 38)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(300, 60)
        Me.txtDescription.TabIndex = 3
        '
        'lblStartDate
        '
        Me.lblStartDate.AutoSize = True
        Me.lblStartDate.Text = "Start date:"
        Me.lblStartDate.Location = New System.Drawing.Point(12, 107)
        Me.lblStartDate.Name = "lblStartDate"
        Me.lblStartDate.TabIndex = 4
        '
        'dtpStartDate
        '
        Me.dtpStartDate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpStartDate.Location = New System.Drawing.Point(140, 104)
        Me.dtpStartDate.Name = "dtpStartDate"
        Me.dtpStartDate.Size = New System.Drawing.Size(300, 20)
        Me.dtpStartDate.TabIndex = 5
        '
        'lblEndDate
        '
        Me.lblEndDate.AutoSize = True
        Me.lblEndDate.Text = "End date:"
        Me.lblEndDate.Location = New System.Drawing.Point(12, 133)
        Me.lblEndDate.Name = "lblEndDate"
        Me.lblEndDate.TabIndex = 6
        '
        'dtpEndDate
        '
        Me.dtpEndDate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpEndDate.Location = New System.Drawing.Point(140, 130)
        Me.dtpEndDate.Name = "dtpEndDate"
        Me.dtpEndDate.Size = New System.Drawing.Size(300, 20)
        Me.dtpEndDate.TabIndex = 7
        '
        'lblSubmissionTime
        '
        Me.lblSubmissionTime.AutoSize = True
        Me.lblSubmissionTime.Text = "Submission time:"
        Me.lblSubmissionTime.Location = New System.Drawing.Point(12, 159)
        Me.lblSubmissionTime.Name = "lblSubmissionTime"
        Me.lblSubmissionTime.TabIndex = 8
        '
        'dtpSubmissionTime
        '
        Me.dtpSubmissionTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpSubmissionTime.CustomFormat = "HH:mm"
        Me.dtpSubmissionTime.ShowUpDown = True
        Me.dtpSubmissionTime.Location = New System.Drawing.Point(140, 156)
        Me.dtpSubmissionTime.Name = "dtpSubmissionTime"
        Me.dtpSubmissionTime.Size = New System.Drawing.Size(300, 20)
        Me.dtpSubmissionTime.TabIndex = 9
        '
        'lblSchedule
        '
        Me.lblSchedule.AutoSize = True
        Me.lblSchedule.Text = "Schedule:"
        Me.lblSchedule.Location = New System.Drawing.Point(12, 185)
        Me.lblSchedule.Name = "lblSchedule"
        Me.lblSchedule.TabIndex = 10
        '
        'cboSchedule
        '
        Me.cboSchedule.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSchedule.Location = New System.Drawing.Point(140, 182)
        Me.cboSchedule.Name = "cboSchedule"
        Me.cboSchedule.Size = New System.Drawing.Size(300, 21)
        Me.cboSchedule.TabIndex = 11
        '
        'lblIntervalBetweenPosts
        '
        Me.lblIntervalBetweenPosts.AutoSize = True
        Me.lblIntervalBetweenPosts.Text = "Minutes between posts:"
        Me.lblIntervalBetweenPosts.Location = New System.Drawing.Point(12, 212)
        Me.lblIntervalBetweenPosts.Name = "lblIntervalBetweenPosts"
        Me.lblIntervalBetweenPosts.TabIndex = 12
        '
        'nudIntervalBetweenPosts
        '
        Me.nudIntervalBetweenPosts.Maximum = New Decimal(New Integer() {1440, 0, 0, 0})
        Me.nudIntervalBetweenPosts.Location = New System.Drawing.Point(140, 209)
        Me.nudIntervalBetweenPosts.Name = "nudIntervalBetweenPosts"
        Me.nudIntervalBetweenPosts.Size = New System.Drawing.Size(120, 20)
        Me.nudIntervalBetweenPosts.TabIndex = 13
        '
        'lblAds
        '
        Me.lblAds.AutoSize = True
        Me.lblAds.Text = "Ads:"
        Me.lblAds.Location = New System.Drawing.Point(12, 238)
        Me.lblAds.Name = "lblAds"
        Me.lblAds.TabIndex = 14
        '
        'clbAds
        '
        Me.clbAds.CheckOnClick = True
        Me.clbAds.FormattingEnabled = True
        Me.clbAds.Location = New System.Drawing.Point(140, 235)
        Me.clbAds.Name = "clbAds"
        Me.clbAds.Size = New System.Drawing.Size(300, 94)
        Me.clbAds.TabIndex = 15
        '
        'lblAccounts
        '
        Me.lblAccounts.AutoSize = True
        Me.lblAccounts.Text = "Accounts:"
        Me.lblAccounts.Location = New System.Drawing.Point(12, 338)
        Me.lblAccounts.Name = "lblAccounts"
        Me.lblAccounts.TabIndex = 16
        '
        'clbAccounts
        '
        Me.clbAccounts.CheckOnClick = True
        Me.clbAccounts.FormattingEnabled = True
        Me.clbAccounts.Location = New System.Drawing.Point(140, 335)
        Me.clbAccounts.Name = "clbAccounts"
        Me.clbAccounts.Size = New System.Drawing.Size(300, 94)
        Me.clbAccounts.TabIndex = 17
        '
        'lblCategories
        '
        Me.lblCategories.AutoSize = True
        Me.lblCategories.Text = "Categories:"
        Me.lblCategories.Location = New System.Drawing.Point(460, 15)
        Me.lblCategories.Name = "lblCategories"
        Me.lblCategories.TabIndex = 18
        '
        'tvCategories
        '
        Me.tvCategories.CheckBoxes = True
        Me.tvCategories.Location = New System.Drawing.Point(460, 34)
        Me.tvCategories.Name = "tvCategories"
        Me.tvCategories.Size = New System.Drawing.Size(260, 395)
        Me.tvCategories.TabIndex = 19
        '
        'btnSave
        '
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = True
        Me.btnSave.Location = New System.Drawing.Point(520, 443)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(95, 25)
        Me.btnSave.TabIndex = 20
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        Me.btnCancel.Location = New System.Drawing.Point(625, 443)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(95, 25)
        Me.btnCancel.TabIndex = 21
        '
        'frmCreateCampaigns
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(732, 480)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.tvCategories)
        Me.Controls.Add(Me.lblCategories)
        Me.Controls.Add(Me.clbAccounts)
        Me.Controls.Add(Me.lblAccounts)
        Me.Controls.Add(Me.clbAds)
        Me.Controls.Add(Me.lblAds)
        Me.Controls.Add(Me.nudIntervalBetweenPosts)
        Me.Controls.Add(Me.lblIntervalBetweenPosts)
        Me.Controls.Add(Me.cboSchedule)
        Me.Controls.Add(Me.lblSchedule)
        Me.Controls.Add(Me.dtpSubmissionTime)
        Me.Controls.Add(Me.lblSubmissionTime)
        Me.Controls.Add(Me.dtpEndDate)
        Me.Controls.Add(Me.lblEndDate)
        Me.Controls.Add(Me.dtpStartDate)
        Me.Controls.Add(Me.lblStartDate)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.txtTitle)
        Me.Controls.Add(Me.lblTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCreateCampaigns"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Campaign"
        CType(Me.nudIntervalBetweenPosts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents lblStartDate As System.Windows.Forms.Label
    Friend WithEvents dtpStartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblEndDate As System.Windows.Forms.Label
    Friend WithEvents dtpEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblSubmissionTime As System.Windows.Forms.Label
    Friend WithEvents dtpSubmissionTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblSchedule As System.Windows.Forms.Label
    Friend WithEvents cboSchedule As System.Windows.Forms.ComboBox
    Friend WithEvents lblIntervalBetweenPosts As System.Windows.Forms.Label
    Friend WithEvents nudIntervalBetweenPosts As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblAds As System.Windows.Forms.Label
    Friend WithEvents clbAds As System.Windows.Forms.CheckedListBox
    Friend WithEvents lblAccounts As System.Windows.Forms.Label
    Friend WithEvents clbAccounts As System.Windows.Forms.CheckedListBox
    Friend WithEvents lblCategories As System.Windows.Forms.Label
    Friend WithEvents tvCategories As System.Windows.Forms.TreeView
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
