<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCreateAds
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
        Me.lblYouTubeURL = New System.Windows.Forms.Label()
        Me.txtYouTubeURL = New System.Windows.Forms.TextBox()
        Me.lblLocation = New System.Windows.Forms.Label()
        Me.txtLocation = New System.Windows.Forms.TextBox()
        Me.lblLocationRequired = New System.Windows.Forms.Label()
        Me.txtLocationRequired = New System.Windows.Forms.TextBox()
        Me.lblPrice = New System.Windows.Forms.Label()
        Me.nudPrice = New System.Windows.Forms.NumericUpDown()
        Me.lblFrequency = New System.Windows.Forms.Label()
        Me.cboFrequency = New System.Windows.Forms.ComboBox()
        Me.lblContractType = New System.Windows.Forms.Label()
        Me.cboContractType = New System.Windows.Forms.ComboBox()
        Me.lblStartDate = New System.Windows.Forms.Label()
        Me.dtpStartDate = New System.Windows.Forms.DateTimePicker()
        Me.lblEndDate = New System.Windows.Forms.Label()
        Me.dtpEndDate = New System.Windows.Forms.DateTimePicker()
        Me.lblHouseType = New System.Windows.Forms.Label()
        Me.cboHouseType = New System.Windows.Forms.ComboBox()
        Me.lblBedrooms = New System.Windows.Forms.Label()
        Me.cboBedrooms = New System.Windows.Forms.ComboBox()
        Me.lblRoomType = New System.Windows.Forms.Label()
        Me.cboRoomType = New System.Windows.Forms.ComboBox()
        Me.lblAge = New System.Windows.Forms.Label()
        Me.nudAge = New System.Windows.Forms.NumericUpDown()
        Me.chkCouples = New System.Windows.Forms.CheckBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.nudPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAge, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.txtTitle.Size = New System.Drawing.Size(360, 20)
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
        Me.txtDescription.Size = New System.Drawing.Size(360, 80)
        Me.txtDescription.TabIndex = 3
        '
        'lblYouTubeURL
        '
        Me.lblYouTubeURL.AutoSize = True
        Me.lblYouTubeURL.Text = "YouTube URL:"
        Me.lblYouTubeURL.Location = New System.Drawing.Point(12, 127)
        Me.lblYouTubeURL.Name = "lblYouTubeURL"
        Me.lblYouTubeURL.TabIndex = 4
        '
        'txtYouTubeURL
        '
        Me.txtYouTubeURL.MaxLength = 255
        Me.txtYouTubeURL.Location = New System.Drawing.Point(140, 124)
        Me.txtYouTubeURL.Name = "txtYouTubeURL"
        Me.txtYouTubeURL.Size = New System.Drawing.Size(360, 20)
        Me.txtYouTubeURL.TabIndex = 5
        '
        'lblLocation
        '
        Me.lblLocation.AutoSize = True
        Me.lblLocation.Text = "Location:"
        Me.lblLocation.Location = New System.Drawing.Point(12, 153)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.TabIndex = 6
        '
        'txtLocation
        '
        Me.txtLocation.MaxLength = 100
        Me.txtLocation.Location = New System.Drawing.Point(140, 150)
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.Size = New System.Drawing.Size(360, 20)
        Me.txtLocation.TabIndex = 7
        '
        'lblLocationRequired
        '
        Me.lblLocationRequired.AutoSize = True
        Me.lblLocationRequired.Text = "Location required:"
        Me.lblLocationRequired.Location = New System.Drawing.Point(12, 179)
        Me.lblLocationRequired.Name = "lblLocationRequired"
        Me.lblLocationRequired.TabIndex = 8
        '
        'txtLocationRequired
        '
        Me.txtLocationRequired.MaxLength = 20
        Me.txtLocationRequired.Location = New System.Drawing.Point(140, 176)
        Me.txtLocationRequired.Name = "txtLocationRequired"
        Me.txtLocationRequired.Size = New System.Drawing.Size(360, 20)
        Me.txtLocationRequired.TabIndex = 9
        '
        'lblPrice
        '
        Me.lblPrice.AutoSize = True
        Me.lblPrice.Text = "Price (pounds):"
        Me.lblPrice.Location = New System.Drawing.Point(12, 205)
        Me.lblPrice.Name = "lblPrice"
        Me.lblPrice.TabIndex = 10
        '
        'nudPrice
        '
        Me.nudPrice.DecimalPlaces = 2
        Me.nudPrice.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nudPrice.Location = New System.Drawing.Point(140, 202)
        Me.nudPrice.Name = "nudPrice"
        Me.nudPrice.Size = New System.Drawing.Size(120, 20)
        Me.nudPrice.TabIndex = 11
        '
        'lblFrequency
        '
        Me.lblFrequency.AutoSize = True
        Me.lblFrequency.Text = "Price frequency:"
        Me.lblFrequency.Location = New System.Drawing.Point(12, 231)
        Me.lblFrequency.Name = "lblFrequency"
        Me.lblFrequency.TabIndex = 12
        '
        'cboFrequency
        '
        Me.cboFrequency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFrequency.Items.AddRange(New Object() {"per week", "per calendar month"})
        Me.cboFrequency.Location = New System.Drawing.Point(140, 228)
        Me.cboFrequency.Name = "cboFrequency"
        Me.cboFrequency.Size = New System.Drawing.Size(360, 21)
        Me.cboFrequency.TabIndex = 13
        '
        'lblContractType
        '
        Me.lblContractType.AutoSize = True
        Me.lblContractType.Text = "Contract type:"
        Me.lblContractType.Location = New System.Drawing.Point(12, 258)
        Me.lblContractType.Name = "lblContractType"
        Me.lblContractType.TabIndex = 14
        '
        'cboContractType
        '
        Me.cboContractType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboContractType.Items.AddRange(New Object() {"Long term", "Short term"})
        Me.cboContractType.Location = New System.Drawing.Point(140, 255)
        Me.cboContractType.Name = "cboContractType"
        Me.cboContractType.Size = New System.Drawing.Size(360, 21)
        Me.cboContractType.TabIndex = 15
        '
        'lblStartDate
        '
        Me.lblStartDate.AutoSize = True
        Me.lblStartDate.Text = "Available from:"
        Me.lblStartDate.Location = New System.Drawing.Point(12, 285)
        Me.lblStartDate.Name = "lblStartDate"
        Me.lblStartDate.TabIndex = 16
        '
        'dtpStartDate
        '
        Me.dtpStartDate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpStartDate.Location = New System.Drawing.Point(140, 282)
        Me.dtpStartDate.Name = "dtpStartDate"
        Me.dtpStartDate.Size = New System.Drawing.Size(360, 20)
        Me.dtpStartDate.TabIndex = 17
        '
        'lblEndDate
        '
        Me.lblEndDate.AutoSize = True
        Me.lblEndDate.Text = "Available until:"
        Me.lblEndDate.Location = New System.Drawing.Point(12, 311)
        Me.lblEndDate.Name = "lblEndDate"
        Me.lblEndDate.TabIndex = 18
        '
        'dtpEndDate
        '
        Me.dtpEndDate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpEndDate.Location = New System.Drawing.Point(140, 308)
        Me.dtpEndDate.Name = "dtpEndDate"
        Me.dtpEndDate.Size = New System.Drawing.Size(360, 20)
        Me.dtpEndDate.TabIndex = 19
        '
        'lblHouseType
        '
        Me.lblHouseType.AutoSize = True
        Me.lblHouseType.Text = "House type:"
        Me.lblHouseType.Location = New System.Drawing.Point(12, 337)
        Me.lblHouseType.Name = "lblHouseType"
        Me.lblHouseType.TabIndex = 20
        '
        'cboHouseType
        '
        Me.cboHouseType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboHouseType.Items.AddRange(New Object() {"Flat", "House", "Maisonette", "Studio"})
        Me.cboHouseType.Location = New System.Drawing.Point(140, 334)
        Me.cboHouseType.Name = "cboHouseType"
        Me.cboHouseType.Size = New System.Drawing.Size(360, 21)
        Me.cboHouseType.TabIndex = 21
        '
        'lblBedrooms
        '
        Me.lblBedrooms.AutoSize = True
        Me.lblBedrooms.Text = "Bedrooms:"
        Me.lblBedrooms.Location = New System.Drawing.Point(12, 364)
        Me.lblBedrooms.Name = "lblBedrooms"
        Me.lblBedrooms.TabIndex = 22
        '
        'cboBedrooms
        '
        Me.cboBedrooms.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBedrooms.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6 or more"})
        Me.cboBedrooms.Location = New System.Drawing.Point(140, 361)
        Me.cboBedrooms.Name = "cboBedrooms"
        Me.cboBedrooms.Size = New System.Drawing.Size(360, 21)
        Me.cboBedrooms.TabIndex = 23
        '
        'lblRoomType
        '
        Me.lblRoomType.AutoSize = True
        Me.lblRoomType.Text = "Room type:"
        Me.lblRoomType.Location = New System.Drawing.Point(12, 391)
        Me.lblRoomType.Name = "lblRoomType"
        Me.lblRoomType.TabIndex = 24
        '
        'cboRoomType
        '
        Me.cboRoomType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRoomType.Items.AddRange(New Object() {"Single", "Double", "En suite"})
        Me.cboRoomType.Location = New System.Drawing.Point(140, 388)
        Me.cboRoomType.Name = "cboRoomType"
        Me.cboRoomType.Size = New System.Drawing.Size(360, 21)
        Me.cboRoomType.TabIndex = 25
        '
        'lblAge
        '
        Me.lblAge.AutoSize = True
        Me.lblAge.Text = "Age:"
        Me.lblAge.Location = New System.Drawing.Point(12, 418)
        Me.lblAge.Name = "lblAge"
        Me.lblAge.TabIndex = 26
        '
        'nudAge
        '
        Me.nudAge.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
        Me.nudAge.Location = New System.Drawing.Point(140, 415)
        Me.nudAge.Name = "nudAge"
        Me.nudAge.Size = New System.Drawing.Size(120, 20)
        Me.nudAge.TabIndex = 27
        '
        'chkCouples
        '
        Me.chkCouples.Text = "Couples welcome"
        Me.chkCouples.UseVisualStyleBackColor = True
        Me.chkCouples.Location = New System.Drawing.Point(140, 441)
        Me.chkCouples.Name = "chkCouples"
        Me.chkCouples.Size = New System.Drawing.Size(360, 20)
        Me.chkCouples.TabIndex = 28
        '
        'btnSave
        '
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = True
        Me.btnSave.Location = New System.Drawing.Point(300, 475)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(95, 25)
        Me.btnSave.TabIndex = 29
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        Me.btnCancel.Location = New System.Drawing.Point(405, 475)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(95, 25)
        Me.btnCancel.TabIndex = 30
        '
        'frmCreateAds
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(512, 512)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.chkCouples)
        Me.Controls.Add(Me.nudAge)
        Me.Controls.Add(Me.lblAge)
        Me.Controls.Add(Me.cboRoomType)
        Me.Controls.Add(Me.lblRoomType)
        Me.Controls.Add(Me.cboBedrooms)
        Me.Controls.Add(Me.lblBedrooms)
        Me.Controls.Add(Me.cboHouseType)
        Me.Controls.Add(Me.lblHouseType)
        Me.Controls.Add(Me.dtpEndDate)
        Me.Controls.Add(Me.lblEndDate)
        Me.Controls.Add(Me.dtpStartDate)
        Me.Controls.Add(Me.lblStartDate)
        Me.Controls.Add(Me.cboContractType)
        Me.Controls.Add(Me.lblContractType)
        Me.Controls.Add(Me.cboFrequency)
        Me.Controls.Add(Me.lblFrequency)
        Me.Controls.Add(Me.nudPrice)
        Me.Controls.Add(Me.lblPrice)
        Me.Controls.Add(Me.txtLocationRequired)
        Me.Controls.Add(Me.lblLocationRequired)
        Me.Controls.Add(Me.txtLocation)
        Me.Controls.Add(Me.lblLocation)
        Me.Controls.Add(Me.txtYouTubeURL)
        Me.Controls.Add(Me.lblYouTubeURL)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.txtTitle)
        Me.Controls.Add(Me.lblTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCreateAds"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ad"
        CType(Me.nudPrice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAge, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents lblYouTubeURL As System.Windows.Forms.Label
    Friend WithEvents txtYouTubeURL As System.Windows.Forms.TextBox
    Friend WithEvents lblLocation As System.Windows.Forms.Label
    Friend WithEvents txtLocation As System.Windows.Forms.TextBox
    Friend WithEvents lblLocationRequired As System.Windows.Forms.Label
    Friend WithEvents txtLocationRequired As System.Windows.Forms.TextBox
    Friend WithEvents lblPrice As System.Windows.Forms.Label
    Friend WithEvents nudPrice As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblFrequency As System.Windows.Forms.Label
    Friend WithEvents cboFrequency As System.Windows.Forms.ComboBox
    Friend WithEvents lblContractType As System.Windows.Forms.Label
    Friend WithEvents cboContractType As System.Windows.Forms.ComboBox
    Friend WithEvents lblStartDate As System.Windows.Forms.Label
    Friend WithEvents dtpStartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblEndDate As System.Windows.Forms.Label
    Friend WithEvents dtpEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblHouseType As System.Windows.Forms.Label
    Friend WithEvents cboHouseType As System.Windows.Forms.ComboBox
    Friend WithEvents lblBedrooms As System.Windows.Forms.Label
    Friend WithEvents cboBedrooms As System.Windows.Forms.ComboBox
    Friend WithEvents lblRoomType As System.Windows.Forms.Label
    Friend WithEvents cboRoomType As System.Windows.Forms.ComboBox
    Friend WithEvents lblAge As System.Windows.Forms.Label
    Friend WithEvents nudAge As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkCouples As System.Windows.Forms.CheckBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
