Imports System.Reflection
Imports Talvavex
<TestFixture> Public Class ManageTests

    ''' <summary>
    ''' Gives Nothing when no row has that text; the tests use this to check that a row is gone.
    ''' </summary>
    Private Shared Function Row(ByVal list As ListView, ByVal text As String) As ListViewItem
        Return list.Items.Cast(Of ListViewItem)().FirstOrDefault(Function(i) i.Text = text)
    End Function

    <Test> Public Sub AccountCreateEditInGridUpdateDelete()
        Dim frm As New frmManageAccounts
        frm.Show()
        UI.Pump(300)
        UI.WhenOpen(Of frmCreateAccount)(Sub(d)
                                              d.txtFirstName.Text = "Zed" : d.txtLastName.Text = "Roe"
                                              d.txtEmail.Text = "zed@example.org" : d.txtPassword.Text = "secret"
                                              d.btnSave.PerformClick()
                                          End Sub)
        frm.CreateToolStripMenuItem.PerformClick()
        Dim item = Row(frm.lstvDetails, "Zed")
        Assert.IsNotNull(item)
        ' The key is kept from the first subitem's Tag, so later checks load the record by key and
        ' not by a first name the test goes on to change.
        Dim id As Integer = CInt(item.SubItems(0).Tag)

        ' Selecting the row is expected to put its Accounts entity in the property grid; the test
        ' then changes that object in code, as the grid would.
        item.Selected = True
        UI.Pump(100)
        Dim shown = DirectCast(frm.PropGrid.SelectedObject, Accounts)
        ' Invokes the private PropGrid_PropertyValueChanged handler through reflection, with
        ' Nothing as the event arguments, in place of a real grid edit.
        Dim edited = Sub() GetType(frmManageAds).GetMethod("PropGrid_PropertyValueChanged", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, {frm.PropGrid, Nothing})
        shown.FldPhoneNumber = "0123"
        edited()
        ' The third column is expected to show the new phone number once the handler has run.
        Assert.AreEqual("0123", item.SubItems(2).Text)
        ' An edit whose save fails is reported, not dropped.
        Fixtures.Sql("ALTER TABLE tblAccounts RENAME TO tblAccountsAway")
        UI.Messages.Clear()
        Try
            shown.FldPhoneNumber = "0456"
            edited()
            UI.Pump(300)
        Finally
            Fixtures.Sql("ALTER TABLE tblAccountsAway RENAME TO tblAccounts")
        End Try
        ' The failed save must leave exactly one entry in UI.Messages.
        Assert.AreEqual(1, UI.Messages.Count)

        ' The update dialog must show "0123" from the first edit, not "0456" from the one whose
        ' save failed.
        UI.WhenOpen(Of frmCreateAccount)(Sub(d)
                                              Assert.AreEqual("0123", d.txtPhoneNumber.Text)
                                              d.txtFirstName.Text = "Zoe"
                                              d.btnSave.PerformClick()
                                          End Sub)
        frm.UpdateToolStripMenuItem.PerformClick()
        ' Loading by key checks what was stored in the database, not what the list shows.
        Dim acc As New Accounts
        Assert.IsTrue(acc.LoadByPrimaryKey(id))
        Assert.AreEqual("Zoe", acc.FldFirstName)
        Assert.AreEqual("0123", acc.FldPhoneNumber)

        ' The row is checked before Delete is clicked. Afterwards it must be gone from both the
        ' list and the table.
        Row(frm.lstvDetails, "Zoe").Checked = True
        frm.DeleteToolStripMenuItem.PerformClick()
        Assert.IsNull(Row(frm.lstvDetails, "Zoe"))
        Assert.IsFalse(New Accounts().LoadByPrimaryKey(id))
        frm.Dispose()
    End Sub

    <Test> Public Sub AdCreateAndUpdateStoreWhatPosterSends()
        Dim frm As New frmManageAds
        frm.Show()
        UI.Pump(300)
        UI.WhenOpen(Of frmCreateAds)(Sub(d)
                                          d.txtTitle.Text = "Room in flat" : d.txtDescription.Text = "Bright room"
                                          ' The index is taken from the enum value pcm, so the
                                          ' combo's items must be in PriceFrequency order; the
                                          ' check below compares the stored value with the same
                                          ' enum value.
                                          d.cboFrequency.SelectedIndex = Ads.PriceFrequency.pcm
                                          d.cboHouseType.SelectedIndex = 2
                                          d.nudPrice.Value = 450
                                          d.btnSave.PerformClick()
                                      End Sub)
        frm.CreateToolStripMenuItem.PerformClick()
        Dim item = Row(frm.lstvDetails, "Room in flat")
        Assert.AreEqual("Bright room", item.SubItems(1).Text)
        Dim id As Integer = CInt(item.SubItems(0).Tag)
        Dim ad As New Ads
        Assert.IsTrue(ad.LoadByPrimaryKey(id))
        Assert.IsTrue(ad.FldFrequency = Ads.PriceFrequency.pcm)
        ' The house type is stored as the combo index in text form: index 2 gives "2".
        Assert.AreEqual("2", ad.FldHouseType)
        Assert.AreEqual(450D, ad.FldPricePounds)

        ' The update dialog opened for the selected row must come back with house type index 2, as
        ' saved.
        item.Selected = True
        UI.WhenOpen(Of frmCreateAds)(Sub(d)
                                          Assert.AreEqual(2, d.cboHouseType.SelectedIndex)
                                          d.txtTitle.Text = "Large room"
                                          d.btnSave.PerformClick()
                                      End Sub)
        frm.UpdateToolStripMenuItem.PerformClick()
        Assert.IsNotNull(Row(frm.lstvDetails, "Large room"))
        ' The update replaces the row; no row is left with the old title.
        Assert.IsNull(Row(frm.lstvDetails, "Room in flat"))
        frm.Dispose()
    End Sub

    <Test> Public Sub CampaignCreateAndUpdateReplaceItsLinks()
        ' The ad and account are made beforehand so that the campaign dialog lists them for
        ' checking.
        Dim adID = Fixtures.NewAd("Campaign ad", "text")
        Dim accID = Fixtures.NewAccount("camp@example.org")
        Dim frm As New frmManageCampaigns
        frm.Show()
        UI.Pump(300)
        UI.WhenOpen(Of frmCreateCampaigns)(Sub(d)
                                                d.txtTitle.Text = "Spring"
                                                d.cboSchedule.SelectedIndex = Campaigns.Schedules.Weekly
                                                d.clbAds.SetItemChecked(d.clbAds.Items.IndexOf("Campaign ad"), True)
                                                ' The account entry is found by an item text that
                                                ' contains the email, not one equal to it.
                                                d.clbAccounts.SetItemChecked(d.clbAccounts.Items.Cast(Of String)().ToList().FindIndex(Function(s) s.Contains("camp@example.org")), True)
                                                ' Two child nodes of the first category are checked;
                                                ' the test expects one CampaignSiteID row for each,
                                                ' two in all.
                                                d.tvCategories.Nodes(0).Nodes(0).Checked = True
                                                d.tvCategories.Nodes(0).Nodes(1).Checked = True
                                                d.btnSave.PerformClick()
                                            End Sub)
        frm.CreateToolStripMenuItem.PerformClick()
        Dim item = Row(frm.lstvDetails, "Spring")
        Dim id As Integer = CInt(item.SubItems(0).Tag)
        Dim camp As New Campaigns
        Assert.IsTrue(camp.LoadByPrimaryKey(id))
        Assert.AreEqual(CInt(Campaigns.Schedules.Weekly), camp.FldSchedule)
        Dim sites As New CampaignSiteID
        sites.Where.FldCampaignID.Value = id
        Assert.IsTrue(sites.Query.Load())
        Assert.AreEqual(2, sites.RowCount)
        Dim links As New CampaignAds
        links.Where.FldCampaignID.Value = id
        Assert.IsTrue(links.Query.Load())
        ' After a Load, FldAdID reads the first loaded link row, which must be the fixture ad.
        Assert.AreEqual(adID, links.FldAdID)

        item.Selected = True
        UI.WhenOpen(Of frmCreateCampaigns)(Sub(d)
                                                Assert.IsTrue(d.clbAds.GetItemChecked(d.clbAds.Items.IndexOf("Campaign ad")))
                                                ' Unchecking one of the two categories must leave
                                                ' one site row, not three, so an update replaces the
                                                ' links instead of adding to them.
                                                d.tvCategories.Nodes(0).Nodes(0).Checked = False
                                                d.btnSave.PerformClick()
                                            End Sub)
        frm.UpdateToolStripMenuItem.PerformClick()
        sites = New CampaignSiteID
        sites.Where.FldCampaignID.Value = id
        sites.Query.Load()
        Assert.AreEqual(1, sites.RowCount)
        frm.Dispose()
    End Sub

    <Test> Public Sub DialogsRefuseEmptyFieldsAndEndBeforeStart()
        UI.Messages.Clear()
        ' With only the email filled in, Save is refused with the empty-field message, and Cancel
        ' then closes the dialog so that ShowDialog returns.
        UI.WhenOpen(Of frmCreateAccount)(Sub(d)
                                              d.txtEmail.Text = "a@b.c"
                                              d.btnSave.PerformClick()
                                              UI.Pump(300)
                                              d.btnCancel.PerformClick()
                                          End Sub)
        Dim acc As New frmCreateAccount
        acc.ShowDialog()
        ' The first Save, with everything empty, gives the empty-field message. The second, with a
        ' title but an end date one day before the start, gives msgErrorAdDate.
        UI.WhenOpen(Of frmCreateAds)(Sub(d)
                                          d.btnSave.PerformClick()
                                          UI.Pump(300)
                                          d.txtTitle.Text = "Dated"
                                          d.dtpEndDate.Value = d.dtpStartDate.Value.AddDays(-1)
                                          d.btnSave.PerformClick()
                                          UI.Pump(300)
                                          d.btnCancel.PerformClick()
                                      End Sub)
        Dim ad As New frmCreateAds
        ad.ShowDialog()
        ' The same two refusals for campaigns; a bad date gives msgErrorCampaignDate.
        UI.WhenOpen(Of frmCreateCampaigns)(Sub(d)
                                                d.btnSave.PerformClick()
                                                UI.Pump(300)
                                                d.txtTitle.Text = "Dated"
                                                d.dtpEndDate.Value = d.dtpStartDate.Value.AddDays(-1)
                                                d.btnSave.PerformClick()
                                                UI.Pump(300)
                                                d.btnCancel.PerformClick()
                                            End Sub)
        Dim camp As New frmCreateCampaigns
        camp.ShowDialog()
        ' Five messages in the order the saves were tried: account, ad (empty, date) and campaign
        ' (empty, date).
        CollectionAssert.AreEqual({Talvavex.My.Resources.msgErrorEmptyField, Talvavex.My.Resources.msgErrorEmptyField, Talvavex.My.Resources.msgErrorAdDate,
                                   Talvavex.My.Resources.msgErrorEmptyField, Talvavex.My.Resources.msgErrorCampaignDate}, UI.Messages)
        Dim ads As New Ads
        ads.Where.FldTitle.Value = "Dated"
        ' No ad titled "Dated" was written, so the date check stops the save and does not merely
        ' warn.
        Assert.IsFalse(ads.Query.Load())
    End Sub

    <Test> Public Sub NullColumnReadsEmptyThroughStringProperty()
        Dim ad As New Ads
        ad.AddNew()
        ad.FldTitle = "No description"
        ' Setting the string property to "" is expected to store NULL, as the check below shows,
        ' and "" is read back. The text "7" for the age comes back as the Short value 7.
        ad.s_FldDescription = ""
        ad.s_FldAge = "7"
        ad.Save()
        Dim back As New Ads
        Assert.IsTrue(back.LoadByPrimaryKey(ad.FldID))
        Assert.IsTrue(back.IsColumnNull(Ads.ColumnNames.FldDescription))
        Assert.AreEqual("", back.s_FldDescription)
        Assert.AreEqual(7S, back.FldAge)
    End Sub

    <Test> Public Sub MonitorGroupsCampaignsAroundToday()
        ' The end dates are yesterday, today, three days ahead and nine days ahead. A campaign
        ' that ends today and one that starts today both count as current, one that ended
        ' yesterday as previous, and one that starts tomorrow as future.
        Fixtures.NewCampaign("Gone", Today.AddDays(-10), Today.AddDays(-1))
        Fixtures.NewCampaign("Ends today", Today.AddDays(-3), Today)
        Fixtures.NewCampaign("Starts today", Today, Today.AddDays(3))
        Fixtures.NewCampaign("Later", Today.AddDays(1), Today.AddDays(9))
        Dim frm As New frmMain
        frm.Show()
        UI.Pump(300)
        Dim group = Function(t As String) frm.lstvCampaigns.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = t).Group.Header
        Assert.AreEqual(Talvavex.My.Resources.grpPreviousCampaigns, group("Gone"))
        Assert.AreEqual(Talvavex.My.Resources.grpCurrentCampaigns, group("Ends today"))
        Assert.AreEqual(Talvavex.My.Resources.grpCurrentCampaigns, group("Starts today"))
        Assert.AreEqual(Talvavex.My.Resources.grpFutureCampaigns, group("Later"))
        frm.lstvCampaigns.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "Later").Selected = True
        ' Selecting a row is expected to put that row's Campaigns entity in prgCampaign.
        Assert.AreEqual("Later", DirectCast(frm.prgCampaign.SelectedObject, Campaigns).FldTitle)
        frm.Dispose()
    End Sub

    <Test> Public Sub PostHistoryFiltersByFromToBothAndNeither()
        For Each d In {Today.AddDays(-5), Today.AddDays(-2), Today.AddDays(1).AddHours(12), Today.AddDays(2)}
            Dim h As New PostHistory
            h.AddNew()
            ' The reference number is 900 plus the whole days from today, rounded down. The dates
            ' -5, -2, +1 day 12:00 and +2 give 895, 898, 901 and 902.
            h.FldRefNumber = 900 + CInt(Math.Floor((d - Today).TotalDays)) : h.FldDate = d : h.FldAdTitle = "t" : h.FldAccountName = "a" : h.FldCamaignTitle = "c"
            h.Save()
        Next
        Dim frm As New frmPostHistory
        frm.Show()
        UI.Pump(300)
        Dim view = Function(fromOn As Boolean, toOn As Boolean) As List(Of String)
                       ' From is three days ago and To is tomorrow. From only gives 898, 901 and
                       ' 902; To only gives 895 and 898; both give 898 and 901; neither gives all
                       ' four.
                       frm.dtFrom.Value = Today.AddDays(-3) : frm.dtTo.Value = Today.AddDays(1)
                       frm.dtFrom.Checked = fromOn : frm.dtTo.Checked = toOn
                       frm.btnView.PerformClick()
                       ' Only references starting "89" or "90" are kept, so history rows from
                       ' other tests do not change the comparison.
                       Return Fixtures.Titles(frm.lstvHistory).Where(Function(r) r.StartsWith("89") OrElse r.StartsWith("90")).ToList()
                   End Function
        CollectionAssert.AreEqual({"898", "901", "902"}, view(True, False))
        CollectionAssert.AreEqual({"895", "898"}, view(False, True))
        CollectionAssert.AreEqual({"898", "901"}, view(True, True))
        CollectionAssert.AreEqual({"895", "898", "901", "902"}, view(False, False))
        ' One day, with To set earlier in that day than From, still views the whole day.
        frm.dtFrom.Value = Today.AddDays(1).AddHours(15) : frm.dtTo.Value = Today.AddDays(1).AddHours(9)
        frm.dtFrom.Checked = True : frm.dtTo.Checked = True
        ' The Validated handler is called through reflection because no focus change happens in
        ' the test to raise it.
        GetType(frmPostHistory).GetMethod("dtTo_Validated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, {frm.dtTo, EventArgs.Empty})
        ' The list is cleared and the comparison is not filtered, so the result must be exactly
        ' the 901 entry for that day.
        frm.lstvHistory.Items.Clear()
        frm.btnView.PerformClick()
        CollectionAssert.AreEqual({"901"}, Fixtures.Titles(frm.lstvHistory))
        frm.Dispose()
    End Sub

    <Test> Public Sub PostHistoryGoToOpensTheReferenceOnTheSite()
        Dim h As New PostHistory
        h.AddNew()
        h.FldRefNumber = 777 : h.FldDate = Today : h.FldAdTitle = "t" : h.FldAccountName = "a" : h.FldCamaignTitle = "c"
        h.Save()
        Dim frm As New frmPostHistory
        frm.Show()
        UI.Pump(300)
        UI.Messages.Clear()
        ' With nothing selected, nothing is opened and the prompt "Please select Advert" is the
        ' only message.
        Assert.AreEqual("", Fixtures.Opened(Sub() frm.mnuGoTo.PerformClick()))
        CollectionAssert.AreEqual({"Please select Advert"}, UI.Messages)
        UI.Messages.Clear()
        frm.lstvHistory.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "777").Selected = True
        ' With row 777 selected, the program opens the usrSearchURL setting followed by the
        ' reference number.
        Assert.AreEqual(Talvavex.My.Settings.usrSearchURL & "777", Fixtures.Opened(Sub() frm.mnuGoTo.PerformClick()))
        CollectionAssert.IsEmpty(UI.Messages)
        frm.Dispose()
    End Sub
End Class
