''' <summary>
''' Modal editor for one ad: empty for a new ad, or filled from the record whose ID is given; Save
''' writes every field back through the Ads entity and closes.
''' </summary>
Public Class frmCreateAds
    Private _id As Integer

    Public Sub New()
        InitializeComponent()
        Me.Text = My.Resources.frmCreateAdTitle
        ToolTip1.SetToolTip(txtTitle, My.Resources.tooltipAdTitle)
        ToolTip1.SetToolTip(txtDescription, My.Resources.tooltipAdDescription)
        ToolTip1.SetToolTip(txtYouTubeURL, My.Resources.tooltipAdYouTube)
        ToolTip1.SetToolTip(txtLocation, My.Resources.tooltipAdLocation)
        ToolTip1.SetToolTip(nudPrice, My.Resources.tooltipAdPrice)
        ToolTip1.SetToolTip(cboFrequency, My.Resources.tooltipAdPriceFreq)
        ToolTip1.SetToolTip(cboContractType, My.Resources.tooltipAdContractType)
        ToolTip1.SetToolTip(dtpStartDate, My.Resources.tooltipAdDateAvailable)
        ToolTip1.SetToolTip(dtpEndDate, My.Resources.tooltipAdDateEnd)
        ToolTip1.SetToolTip(cboHouseType, My.Resources.tooltipAdHouseType)
        ToolTip1.SetToolTip(cboBedrooms, My.Resources.tooltipAdBedrooms)
        ToolTip1.SetToolTip(cboRoomType, My.Resources.tooltipAdRoomType)
        ToolTip1.SetToolTip(nudAge, My.Resources.tooltipAdAge)
        ToolTip1.SetToolTip(chkCouples, My.Resources.tooltipAdCouples)
        ToolTip1.SetToolTip(btnSave, My.Resources.tooltipSave)
        ' A new ad starts with the first choice of each list (cboFrequency follows
        ' Ads.PriceFrequency: pw, pcm) and is available from today for a month.
        cboFrequency.SelectedIndex = Ads.PriceFrequency.pw
        cboContractType.SelectedIndex = 0
        cboHouseType.SelectedIndex = 0
        cboBedrooms.SelectedIndex = 0
        cboRoomType.SelectedIndex = 0
        dtpStartDate.Value = Today
        dtpEndDate.Value = Today.AddMonths(1)
    End Sub

    ''' <summary>
    ''' Edits the ad with this ID; the fields are filled when the dialog loads.
    ''' </summary>
    Public Sub New(ByVal id As Integer)
        Me.New()
        _id = id
    End Sub

    Private Sub frmCreateAds_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Dim ads As New Ads
            If _id = 0 OrElse Not ads.LoadByPrimaryKey(_id) Then Exit Sub
            ' The s_ forms read a null column as "", which leaves the control's default.
            txtTitle.Text = ads.s_FldTitle
            txtDescription.Text = ads.s_FldDescription
            txtYouTubeURL.Text = ads.s_FldYouTubeURL
            txtLocation.Text = ads.s_FldLocation
            txtLocationRequired.Text = ads.s_FldLocationRequired
            If ads.s_FldPricePounds <> "" Then nudPrice.Value = Math.Min(ads.FldPricePounds, nudPrice.Maximum)
            SetChoice(cboFrequency, ads.s_FldFrequency)
            SetChoice(cboContractType, ads.s_FldContractType)
            If ads.s_FldStartDate <> "" Then dtpStartDate.Value = ads.FldStartDate
            If ads.s_FldEndDate <> "" Then dtpEndDate.Value = ads.FldEndDate
            SetChoice(cboHouseType, ads.s_FldHouseType)
            SetChoice(cboBedrooms, ads.s_FldNumOfBedrooms)
            SetChoice(cboRoomType, ads.s_FldRoomType)
            If ads.s_FldAge <> "" Then nudAge.Value = Math.Min(Math.Max(ads.FldAge, 0), nudAge.Maximum)
            chkCouples.Checked = (ads.s_FldCouples <> "" AndAlso ads.FldCouples)
        Catch ex As Exception
            Call ErrorReport.errReporting(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Selects the choice whose zero-based index is stored in the column; an empty or unknown
    ''' value keeps the current choice.
    ''' </summary>
    Private Sub SetChoice(ByVal cbo As ComboBox, ByVal stored As String)
        If IsNumeric(stored) AndAlso CInt(stored) >= 0 AndAlso CInt(stored) < cbo.Items.Count Then cbo.SelectedIndex = CInt(stored)
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If txtTitle.Text.Trim = "" Then
                MessageBox.Show(My.Resources.msgErrorEmptyField, My.Resources.msgboxErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtTitle.Focus()
                Exit Sub
            End If
            If dtpEndDate.Value.Date < dtpStartDate.Value.Date Then
                MessageBox.Show(My.Resources.msgErrorAdDate, My.Resources.msgboxErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                dtpEndDate.Focus()
                Exit Sub
            End If

            Dim ads As New Ads
            If _id = 0 OrElse Not ads.LoadByPrimaryKey(_id) Then ads.AddNew()
            ads.FldTitle = txtTitle.Text
            ads.FldDescription = txtDescription.Text
            ads.FldYouTubeURL = txtYouTubeURL.Text
            ads.FldLocation = txtLocation.Text
            ads.FldLocationRequired = txtLocationRequired.Text
            ads.FldPricePounds = nudPrice.Value
            ' The lists store what Poster sends: the PriceFrequency value (the list follows the
            ' enum's order), and the zero-based index of the other choices (Poster adds one).
            ads.FldFrequency = CStr(cboFrequency.SelectedIndex)
            ads.FldContractType = CStr(cboContractType.SelectedIndex)
            ads.FldStartDate = dtpStartDate.Value.Date
            ads.FldEndDate = dtpEndDate.Value.Date
            ads.FldHouseType = CStr(cboHouseType.SelectedIndex)
            ads.FldNumOfBedrooms = CStr(cboBedrooms.SelectedIndex)
            ads.FldRoomType = CStr(cboRoomType.SelectedIndex)
            ads.FldAge = CShort(nudAge.Value)
            ads.FldCouples = chkCouples.Checked
            ads.Save()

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
