<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCreateAccount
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
        Me.lblFirstName = New System.Windows.Forms.Label()
        Me.txtFirstName = New System.Windows.Forms.TextBox()
        Me.lblLastName = New System.Windows.Forms.Label()
        Me.txtLastName = New System.Windows.Forms.TextBox()
        Me.lblPhoneNumber = New System.Windows.Forms.Label()
        Me.txtPhoneNumber = New System.Windows.Forms.TextBox()
        Me.chkRecieveSms = New System.Windows.Forms.CheckBox()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.lblAdsEmail = New System.Windows.Forms.Label()
        Me.txtAdsEmail = New System.Windows.Forms.TextBox()
        Me.lblAdsPhoneNumber = New System.Windows.Forms.Label()
        Me.txtAdsPhoneNumber = New System.Windows.Forms.TextBox()
        Me.lblSkype = New System.Windows.Forms.Label()
        Me.txtSkype = New System.Windows.Forms.TextBox()
        Me.chkHideMyInfo = New System.Windows.Forms.CheckBox()
        Me.chkAgent = New System.Windows.Forms.CheckBox()
        Me.chkAntiSpam = New System.Windows.Forms.CheckBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'lblFirstName
        '
        Me.lblFirstName.AutoSize = True
        Me.lblFirstName.Text = "First name:"
        Me.lblFirstName.Location = New System.Drawing.Point(12, 15)
        Me.lblFirstName.Name = "lblFirstName"
        Me.lblFirstName.TabIndex = 0
        '
        'txtFirstName
        '
        Me.txtFirstName.Location = New System.Drawing.Point(140, 12)
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.Size = New System.Drawing.Size(360, 20)
        Me.txtFirstName.TabIndex = 1
        '
        'lblLastName
        '
        Me.lblLastName.AutoSize = True
        Me.lblLastName.Text = "Last name:"
        Me.lblLastName.Location = New System.Drawing.Point(12, 41)
        Me.lblLastName.Name = "lblLastName"
        Me.lblLastName.TabIndex = 2
        '
        'txtLastName
        '
        Me.txtLastName.Location = New System.Drawing.Point(140, 38)
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.Size = New System.Drawing.Size(360, 20)
        Me.txtLastName.TabIndex = 3
        '
        'lblPhoneNumber
        '
        Me.lblPhoneNumber.AutoSize = True
        Me.lblPhoneNumber.Text = "Phone number:"
        Me.lblPhoneNumber.Location = New System.Drawing.Point(12, 67)
        Me.lblPhoneNumber.Name = "lblPhoneNumber"
        Me.lblPhoneNumber.TabIndex = 4
        '
        'txtPhoneNumber
        '
        Me.txtPhoneNumber.Location = New System.Drawing.Point(140, 64)
        Me.txtPhoneNumber.Name = "txtPhoneNumber"
        Me.txtPhoneNumber.Size = New System.Drawing.Size(360, 20)
        Me.txtPhoneNumber.TabIndex = 5
        '
        'chkRecieveSms
        '
        Me.chkRecieveSms.Text = "Receive SMS"
        Me.chkRecieveSms.UseVisualStyleBackColor = True
        Me.chkRecieveSms.Location = New System.Drawing.Point(140, 90)
        Me.chkRecieveSms.Name = "chkRecieveSms"
        Me.chkRecieveSms.Size = New System.Drawing.Size(360, 20)
        Me.chkRecieveSms.TabIndex = 6
        '
        'lblEmail
        '
        Me.lblEmail.AutoSize = True
        Me.lblEmail.Text = "Login email:"
        Me.lblEmail.Location = New System.Drawing.Point(12, 119)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.TabIndex = 7
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(140, 116)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(360, 20)
        Me.txtEmail.TabIndex = 8
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Text = "Password:"
        Me.lblPassword.Location = New System.Drawing.Point(12, 145)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.TabIndex = 9
        '
        'txtPassword
        '
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Location = New System.Drawing.Point(140, 142)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(360, 20)
        Me.txtPassword.TabIndex = 10
        '
        'lblAdsEmail
        '
        Me.lblAdsEmail.AutoSize = True
        Me.lblAdsEmail.Text = "Public email:"
        Me.lblAdsEmail.Location = New System.Drawing.Point(12, 171)
        Me.lblAdsEmail.Name = "lblAdsEmail"
        Me.lblAdsEmail.TabIndex = 11
        '
        'txtAdsEmail
        '
        Me.txtAdsEmail.Location = New System.Drawing.Point(140, 168)
        Me.txtAdsEmail.Name = "txtAdsEmail"
        Me.txtAdsEmail.Size = New System.Drawing.Size(360, 20)
        Me.txtAdsEmail.TabIndex = 12
        '
        'lblAdsPhoneNumber
        '
        Me.lblAdsPhoneNumber.AutoSize = True
        Me.lblAdsPhoneNumber.Text = "Public phone:"
        Me.lblAdsPhoneNumber.Location = New System.Drawing.Point(12, 197)
        Me.lblAdsPhoneNumber.Name = "lblAdsPhoneNumber"
        Me.lblAdsPhoneNumber.TabIndex = 13
        '
        'txtAdsPhoneNumber
        '
        Me.txtAdsPhoneNumber.Location = New System.Drawing.Point(140, 194)
        Me.txtAdsPhoneNumber.Name = "txtAdsPhoneNumber"
        Me.txtAdsPhoneNumber.Size = New System.Drawing.Size(360, 20)
        Me.txtAdsPhoneNumber.TabIndex = 14
        '
        'lblSkype
        '
        Me.lblSkype.AutoSize = True
        Me.lblSkype.Text = "Skype:"
        Me.lblSkype.Location = New System.Drawing.Point(12, 223)
        Me.lblSkype.Name = "lblSkype"
        Me.lblSkype.TabIndex = 15
        '
        'txtSkype
        '
        Me.txtSkype.Location = New System.Drawing.Point(140, 220)
        Me.txtSkype.Name = "txtSkype"
        Me.txtSkype.Size = New System.Drawing.Size(360, 20)
        Me.txtSkype.TabIndex = 16
        '
        'chkHideMyInfo
        '
        Me.chkHideMyInfo.Text = "Hide my info"
        Me.chkHideMyInfo.UseVisualStyleBackColor = True
        Me.chkHideMyInfo.Location = New System.Drawing.Point(140, 246)
        Me.chkHideMyInfo.Name = "chkHideMyInfo"
        Me.chkHideMyInfo.Size = New System.Drawing.Size(360, 20)
        Me.chkHideMyInfo.TabIndex = 17
        '
        'chkAgent
        '
        Me.chkAgent.Text = "Agent"
        Me.chkAgent.UseVisualStyleBackColor = True
        Me.chkAgent.Location = New System.Drawing.Point(140, 272)
        Me.chkAgent.Name = "chkAgent"
        Me.chkAgent.Size = New System.Drawing.Size(360, 20)
        Me.chkAgent.TabIndex = 18
        '
        'chkAntiSpam
        '
        Me.chkAntiSpam.Text = "Anti-spam"
        Me.chkAntiSpam.UseVisualStyleBackColor = True
        Me.chkAntiSpam.Location = New System.Drawing.Point(140, 298)
        Me.chkAntiSpam.Name = "chkAntiSpam"
        Me.chkAntiSpam.Size = New System.Drawing.Size(360, 20)
        Me.chkAntiSpam.TabIndex = 19
        '
        'btnSave
        '
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = True
        Me.btnSave.Location = New System.Drawing.Point(300, 332)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(95, 25)
        Me.btnSave.TabIndex = 20
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        Me.btnCancel.Location = New System.Drawing.Point(405, 332)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(95, 25)
        Me.btnCancel.TabIndex = 21
        '
        'frmCreateAccount
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AcceptButton = Me.btnSave
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(512, 369)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.chkAntiSpam)
        Me.Controls.Add(Me.chkAgent)
        Me.Controls.Add(Me.chkHideMyInfo)
        Me.Controls.Add(Me.txtSkype)
        Me.Controls.Add(Me.lblSkype)
        Me.Controls.Add(Me.txtAdsPhoneNumber)
        Me.Controls.Add(Me.lblAdsPhoneNumber)
        Me.Controls.Add(Me.txtAdsEmail)
        Me.Controls.Add(Me.lblAdsEmail)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.lblPassword)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.lblEmail)
        Me.Controls.Add(Me.chkRecieveSms)
        Me.Controls.Add(Me.txtPhoneNumber)
        Me.Controls.Add(Me.lblPhoneNumber)
        Me.Controls.Add(Me.txtLastName)
        Me.Controls.Add(Me.lblLastName)
        Me.Controls.Add(Me.txtFirstName)
        Me.Controls.Add(Me.lblFirstName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCreateAccount"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Account"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblFirstName As System.Windows.Forms.Label
    Friend WithEvents txtFirstName As System.Windows.Forms.TextBox
    Friend WithEvents lblLastName As System.Windows.Forms.Label
    Friend WithEvents txtLastName As System.Windows.Forms.TextBox
    Friend WithEvents lblPhoneNumber As System.Windows.Forms.Label
    Friend WithEvents txtPhoneNumber As System.Windows.Forms.TextBox
    Friend WithEvents chkRecieveSms As System.Windows.Forms.CheckBox
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblAdsEmail As System.Windows.Forms.Label
    Friend WithEvents txtAdsEmail As System.Windows.Forms.TextBox
    Friend WithEvents lblAdsPhoneNumber As System.Windows.Forms.Label
    Friend WithEvents txtAdsPhoneNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblSkype As System.Windows.Forms.Label
    Friend WithEvents txtSkype As System.Windows.Forms.TextBox
    Friend WithEvents chkHideMyInfo As System.Windows.Forms.CheckBox
    Friend WithEvents chkAgent As System.Windows.Forms.CheckBox
    Friend WithEvents chkAntiSpam As System.Windows.Forms.CheckBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
