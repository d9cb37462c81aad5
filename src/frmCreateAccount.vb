''' <summary>
''' Modal editor for one account: empty for a new account, or filled from the record whose ID is
''' given; Save writes every field back through the Accounts entity and closes.
''' </summary>
Public Class frmCreateAccount
    ''' <summary>
    ''' 0 means a new account. The load and Save both treat an ID with no matching record the same
    ''' as 0.
    ''' </summary>
    Private _id As Integer

    Public Sub New()
        InitializeComponent()
        Me.Text = My.Resources.frmCreateAccountTitle
        ToolTip1.SetToolTip(txtFirstName, My.Resources.tooltipAccountFName)
        ToolTip1.SetToolTip(txtLastName, My.Resources.tooltipAccountLName)
        ToolTip1.SetToolTip(txtPhoneNumber, My.Resources.tooltipAccountPhone)
        ToolTip1.SetToolTip(chkRecieveSms, My.Resources.tooltipAccountReceiveSMS)
        ToolTip1.SetToolTip(txtEmail, My.Resources.tooltipAccountEmail)
        ToolTip1.SetToolTip(txtPassword, My.Resources.tooltipAccountPwd)
        ToolTip1.SetToolTip(txtSkype, My.Resources.tooltipAccountSkype)
        ToolTip1.SetToolTip(chkHideMyInfo, My.Resources.tooltipAccountHideEmail)
        ToolTip1.SetToolTip(chkAgent, My.Resources.tooltipAccountAsAgent)
        ToolTip1.SetToolTip(chkAntiSpam, My.Resources.tooltipAccountAntiSpam)
        ToolTip1.SetToolTip(btnSave, My.Resources.tooltipSave)
    End Sub

    ''' <summary>
    ''' Edits the account with this ID; the fields are filled when the dialog loads.
    ''' </summary>
    Public Sub New(ByVal id As Integer)
        ' Chaining to New() runs InitializeComponent and sets the tooltips before the ID is kept,
        ' so both constructors give the same controls.
        Me.New()
        _id = id
    End Sub

    Private Sub frmCreateAccount_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Dim acc As New Accounts
            ' With no ID or no such record the fields stay empty, and Save will then add a new
            ' account.
            If _id = 0 OrElse Not acc.LoadByPrimaryKey(_id) Then Exit Sub
            ' The s_ forms read a null column as "".
            txtFirstName.Text = acc.s_FldFirstName
            txtLastName.Text = acc.s_FldLastName
            txtPhoneNumber.Text = acc.s_FldPhoneNumber
            ' AndAlso reads the typed Boolean only when the column has a value, so a null flag
            ' shows unchecked. The other check boxes below follow the same rule.
            chkRecieveSms.Checked = (acc.s_FldRecieveSms <> "" AndAlso acc.FldRecieveSms)
            txtEmail.Text = acc.s_FldEmail
            txtPassword.Text = acc.s_FldPassword
            txtAdsEmail.Text = acc.s_FldAdsEmail
            txtAdsPhoneNumber.Text = acc.s_FldAdsPhoneNumber
            txtSkype.Text = acc.s_FldSkype
            chkHideMyInfo.Checked = (acc.s_FldHideMyInfo <> "" AndAlso acc.FldHideMyInfo)
            chkAgent.Checked = (acc.s_FldAgent <> "" AndAlso acc.FldAgent)
            chkAntiSpam.Checked = (acc.s_FldAntiSpam <> "" AndAlso acc.FldAntiSpam)
        Catch ex As Exception
            ' A failed load is reported, and the dialog stays open with whatever fields were
            ' filled before the error.
            Call ErrorReport.errReporting(ex)
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            ' The login email and password are what the site needs to post.
            If txtEmail.Text.Trim = "" OrElse txtPassword.Text = "" Then
                MessageBox.Show(My.Resources.msgErrorEmptyField, My.Resources.msgboxErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' When both are empty, focus goes to the email box.
                If txtEmail.Text.Trim = "" Then txtEmail.Focus() Else txtPassword.Focus()
                Exit Sub
            End If

            Dim acc As New Accounts
            ' If the record was removed after the dialog loaded, LoadByPrimaryKey fails and the
            ' values go into a new row instead.
            If _id = 0 OrElse Not acc.LoadByPrimaryKey(_id) Then acc.AddNew()
            acc.FldFirstName = txtFirstName.Text
            acc.FldLastName = txtLastName.Text
            acc.FldPhoneNumber = txtPhoneNumber.Text
            acc.FldRecieveSms = chkRecieveSms.Checked
            ' Only the email is trimmed before storing; every other text goes in as typed.
            acc.FldEmail = txtEmail.Text.Trim
            acc.FldPassword = txtPassword.Text
            acc.FldAdsEmail = txtAdsEmail.Text
            acc.FldAdsPhoneNumber = txtAdsPhoneNumber.Text
            acc.FldSkype = txtSkype.Text
            acc.FldHideMyInfo = chkHideMyInfo.Checked
            acc.FldAgent = chkAgent.Checked
            acc.FldAntiSpam = chkAntiSpam.Checked
            acc.Save()

            ' OK tells the caller that a row was written. Closing by Cancel or the window's close
            ' box leaves the dialog's result as Cancel.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            Call ErrorReport.errReporting(ex)
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
