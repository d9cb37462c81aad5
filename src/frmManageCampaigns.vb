''' <summary>
''' Lists saved campaigns by title, keeping each campaign's database ID in its row's tag, and opens
''' editor dialogs or the property grid on them.
''' </summary>
Public Class frmManageCampaigns

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)

        With Me.lstvDetails.Columns
            .Clear()
            .Add("Title", 400, HorizontalAlignment.Left)
        End With
    End Sub

    ''' <summary>
    ''' Switches all four toolbar buttons and context menu entries, including update, to campaign
    ''' icons and enables them.
    ''' </summary>
    Protected Overrides Sub InitializeToolBarImages()
        RefreshToolStripMenuItem.Enabled = True
        RefreshToolStripMenuItem.Image = My.Resources.imgCampaignRefreshEn
        UpdateToolStripMenuItem.Enabled = True
        UpdateToolStripMenuItem.Image = My.Resources.imgCampaignEditEn
        DeleteToolStripMenuItem.Enabled = True
        DeleteToolStripMenuItem.Image = My.Resources.imgCampaignDeleteEn
        CreateToolStripMenuItem.Enabled = True
        CreateToolStripMenuItem.Image = My.Resources.imgCampaignNewEn

        mnuUpdate.Image = My.Resources.imgCampaignEditEn
        mnuUpdate.Enabled = True
        mnuDelete.Image = My.Resources.imgCampaignDeleteEn
        mnuDelete.Enabled = True
        mnuAdd.Image = My.Resources.imgCampaignNewEn
        mnuAdd.Enabled = True
        mnuRefresh.Image = My.Resources.imgCampaignRefreshEn
        mnuRefresh.Enabled = True
    End Sub

    Protected Overrides Sub RefreshView()
        Dim oCampaigns As Campaigns
        Dim oItem As ListViewItem

        oCampaigns = New Campaigns()

        ' The list is emptied before loading, so it ends up empty when LoadAll finds nothing.
        lstvDetails.Items.Clear()
        If (oCampaigns.LoadAll) Then
            oCampaigns.Rewind()

            ' Do...Loop Until runs the body before testing MoveNext, so the current record after
            ' Rewind is added first, and the loop stops once MoveNext reports no further record.
            Do
                oItem = lstvDetails.Items.Add(oCampaigns.FldTitle)
                ' The ID stored in the first sub-item's Tag is the key that delete, update and
                ' properties read back with CType to find the record.
                oItem.SubItems(0).Tag = oCampaigns.FldID
                ' The other fields follow in the order RefreshRow writes them.
                oItem.SubItems.AddRange(New String() {oCampaigns.FldDescription, oCampaigns.FldStartDate, oCampaigns.FldEndDate, oCampaigns.FldSubmissionTime, oCampaigns.FldSchedule, oCampaigns.FldIntervalBetweenPosts})

                My.Application.DoEvents()

            Loop Until oCampaigns.MoveNext = False
        End If
    End Sub

    Protected Overrides Sub ObjDelete()
        Dim oCampaigns As Campaigns
        Dim iCampaign As Integer
        Dim oItem As ListViewItem

        If (MessageBox.Show("Are you sure you want to delete the selected Campaign?", "Warning", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No) Then Exit Sub

        oCampaigns = New Campaigns()

        ' Each checked row is looked up by its tagged ID, marked deleted and saved, and leaves the
        ' list only when that record was found.
        For Each oItem In lstvDetails.Items
            If oItem.Checked Then
                iCampaign = CType(oItem.SubItems(0).Tag, Integer)
                If (oCampaigns.LoadByPrimaryKey(iCampaign)) Then
                    oCampaigns.MarkAsDeleted()
                    oCampaigns.Save()
                    oItem.Remove()
                End If

                My.Application.DoEvents()
            End If
        Next
    End Sub

    Protected Overrides Sub ObjUpdate()
        If (Me.lstvDetails.SelectedItems.Count > 0) Then
            Dim oDlg As frmCreateCampaigns
            ' A row without a tag converts to 0 through CType, and that case exits without opening
            ' the editor.
            Dim iCampaign As Integer = CType(Me.lstvDetails.SelectedItems(0).SubItems(0).Tag, Integer)

            If iCampaign = 0 Then Exit Sub

            ' The editor opens modally for the chosen ID, and the whole list is reloaded
            ' afterwards so a changed title shows.
            oDlg = New frmCreateCampaigns(iCampaign)
            oDlg.ShowDialog()
            RefreshView()
        End If
    End Sub

    Protected Overrides Sub ObjNew()
        Dim newObj As frmCreateCampaigns

        newObj = New frmCreateCampaigns()
        newObj.ShowDialog()
        RefreshView()
    End Sub

    Protected Overrides Sub ShowProperties()
        If (Me.lstvDetails.SelectedItems.Count > 0) Then
            ' The grid receives the loaded Campaigns object itself, so grid edits act on that
            ' object; if loading fails, the grid keeps its previous object.
            Dim iCampaign As Integer = CType(Me.lstvDetails.SelectedItems(0).SubItems(0).Tag, Integer)
            Dim oCampaigns As Campaigns = New Campaigns()

            If (oCampaigns.LoadByPrimaryKey(iCampaign)) Then
                Me.PropGrid.SelectedObject = oCampaigns
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the fields of the object in the property grid into the selected row's sub-items by
    ''' position, reading them late-bound from SelectedObject.
    ''' </summary>
    Protected Overrides Sub RefreshRow()
        If (Me.PropGrid.SelectedObject IsNot Nothing) And (Me.lstvDetails.SelectedItems.Count > 0) Then
            Me.lstvDetails.SelectedItems(0).SubItems(0).Text = Me.PropGrid.SelectedObject.FldTitle
            Me.lstvDetails.SelectedItems(0).SubItems(1).Text = Me.PropGrid.SelectedObject.FldDescription
            Me.lstvDetails.SelectedItems(0).SubItems(2).Text = Me.PropGrid.SelectedObject.FldStartDate
            Me.lstvDetails.SelectedItems(0).SubItems(3).Text = Me.PropGrid.SelectedObject.FldEndDate
            Me.lstvDetails.SelectedItems(0).SubItems(4).Text = Me.PropGrid.SelectedObject.FldSubmissionTime
            Me.lstvDetails.SelectedItems(0).SubItems(5).Text = Me.PropGrid.SelectedObject.FldSchedule
            Me.lstvDetails.SelectedItems(0).SubItems(6).Text = Me.PropGrid.SelectedObject.FldIntervalBetweenPosts
        End If

    End Sub

End Class
