''' <summary>
''' Dockable list of ads backed by the Ads business object: each row shows the title, with the
''' description as a second column, and keeps the record ID in the Tag of its first subitem, which
''' every edit, delete and property-grid path reads back.
''' </summary>
Public Class frmManageAds
    
    ''' <summary>
    ''' Fills the list after the window is first displayed; any failure goes to ErrorReport.
    ''' </summary>
    Private Sub Form_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        Try
            Call InitializeToolBarImages()
            Call RefreshView()
        Catch ex As Exception
            Call ErrorReport.errReporting(ex)
        End Try
    End Sub
    ''' <summary>
    ''' HideOnClose is set in the designer, so closing hides the content rather than disposing it.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub DeleteAds(ByVal sender As Object, ByVal e As EventArgs) Handles mnuDelete.Click, DeleteToolStripMenuItem.Click
        Try
            Call ObjDelete()
        Catch ex As Exception
            Call ErrorReport.errReporting(ex)
        End Try
    End Sub
    Private Sub CreateAds(ByVal sender As Object, ByVal e As EventArgs) Handles mnuAdd.Click, CreateToolStripMenuItem.Click
        Try
            Call ObjNew()
        Catch ex As Exception
            Call ErrorReport.errReporting(ex)
        End Try
    End Sub
    Private Sub UpdateAds(ByVal sender As Object, ByVal e As EventArgs) Handles mnuUpdate.Click, UpdateToolStripMenuItem.Click, lstvDetails.DoubleClick
        Try
            Call ObjUpdate()
        Catch ex As Exception
            Call ErrorReport.errReporting(ex)
        End Try
    End Sub
    Private Sub lstvAds_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles lstvDetails.KeyDown
        If e.KeyCode = Keys.F5 Then Call RefreshView()
    End Sub
    Private Sub RefreshAds(ByVal sender As Object, ByVal e As EventArgs) Handles mnuRefresh.Click, RefreshToolStripMenuItem.Click
        Try
            Call RefreshView()
        Catch ex As Exception
            Call ErrorReport.errReporting(ex)
        End Try
    End Sub
#Region "CRUD"
    ''' <summary>
    ''' Deletes every checked row, not the highlighted one, after a Yes/No confirmation.
    ''' </summary>
    Protected Overridable Sub ObjDelete()
        Dim chk As ListViewItem, intId As Integer

        If MessageBox.Show("Are you sure you want to delete the selected ads?", "Warning", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then Exit Sub

        Dim ads As New Ads
        For Each chk In lstvDetails.Items
            If chk.Checked Then
                ' The ID comes from the Tag written by RefreshView; a row without a Tag converts
                ' to 0.
                intId = chk.SubItems(0).Tag()
                ' Load, mark, save and row removal happen only when the record is found, so a row
                ' whose record no longer exists stays in the list.
                If ads.LoadByPrimaryKey(intId) Then ads.MarkAsDeleted() : ads.Save() : chk.Remove()
                Application.DoEvents()
            End If
        Next
    End Sub
    ''' <summary>
    ''' Reloads the whole list after the modal dialog closes, whatever the user did in it.
    ''' </summary>
    Protected Overridable Sub ObjNew()
        Dim frmAdsNew As New frmCreateAds
        frmAdsNew.ShowDialog()
        Call RefreshView()
    End Sub
    ''' <summary>
    ''' Editing uses the highlighted row; MultiSelect is off, so at most one row is selected.
    ''' </summary>
    Protected Overridable Sub ObjUpdate()
        If lstvDetails.SelectedItems.Count < 1 Then
            Exit Sub
        Else
            Dim intId As Integer = lstvDetails.SelectedItems.Item(0).SubItems(0).Tag()
            ' An ID of 0 means the row has no stored record, so no edit dialog is opened.
            If intId = 0 Then Exit Sub
            Dim frmAdsUpdate As New frmCreateAds(intId)
            frmAdsUpdate.ShowDialog()
            Call RefreshView()
        End If
    End Sub
    ''' <summary>
    ''' Copies the grid object's title and description back into the selected row after a save,
    ''' avoiding a full reload; the fields are read late-bound from the Object held by the grid.
    ''' </summary>
    Protected Overridable Sub RefreshRow()
        If PropGrid.SelectedObject IsNot Nothing And lstvDetails.SelectedItems.Count > 0 Then
            lstvDetails.SelectedItems(0).SubItems(0).Text = PropGrid.SelectedObject.fldtitle
            lstvDetails.SelectedItems(0).SubItems(1).Text = PropGrid.SelectedObject.flddescription
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds every row from the database.
    ''' </summary>
    Protected Overridable Sub RefreshView()
        Dim lviX As ListViewItem, ads As New Ads
        lstvDetails.Items.Clear()
        ' LoadAll is false when there are no rows, which leaves the list empty.
        If ads.LoadAll() Then
            ads.Rewind()
            ' Post-test loop: the current row is added before MoveNext is checked, so with 3
            ' records it runs 3 times and stops when the third MoveNext returns false.
            Do
                lviX = lstvDetails.Items.Add(ads.FldTitle)
                lviX.SubItems(0).Tag = ads.FldID
                lviX.SubItems.Add(ads.FldDescription)
                ' DoEvents lets the window repaint while a long list loads.
                Application.DoEvents()
            Loop While ads.MoveNext
        End If
    End Sub
    ''' <summary>
    ''' Each Checked change raises ItemChecked, so ChangeState runs once per row.
    ''' </summary>
    Private Sub SelectAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSelectAll.Click, AllToolStripMenuItem.Click
        Try
            Dim li As ListViewItem
            For Each li In lstvDetails.Items
                li.Checked = True
            Next
        Catch ex As Exception
            Call ErrorReport.errReporting(ex)
        End Try
    End Sub
    Private Sub DeSelectAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDeselect.Click, NoneToolStripMenuItem.Click
        Try
            Dim li As ListViewItem
            For Each li In lstvDetails.Items
                li.Checked = False
            Next
        Catch ex As Exception
            Call ErrorReport.errReporting(ex)
        End Try
    End Sub
    Private Sub InverseSelectionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInvert.Click, InvertToolStripMenuItem.Click
        Try
            Dim li As ListViewItem
            For Each li In lstvDetails.Items
                li.Checked = Not li.Checked
            Next
        Catch ex As Exception
            Call ErrorReport.errReporting(ex)
        End Try
    End Sub
#End Region

#Region "Imagelist"
    ''' <summary>
    ''' Enables all create, edit, delete and refresh commands and sets their images; ChangeState may
    ''' later disable Update and Delete.
    ''' </summary>
    Protected Overridable Sub InitializeToolBarImages()
        Try
            '*****************************************************
            '          Ads
            '*****************************************************

            RefreshToolStripMenuItem.Enabled = True
            RefreshToolStripMenuItem.Image = My.Resources.Resources.imgAdsRefreshEn

            UpdateToolStripMenuItem.Enabled = True
            UpdateToolStripMenuItem.Image = My.Resources.Resources.imgAdsEditEn

            DeleteToolStripMenuItem.Enabled = True
            DeleteToolStripMenuItem.Image = My.Resources.Resources.imgAdsDeleteEn

            CreateToolStripMenuItem.Enabled = True
            CreateToolStripMenuItem.Image = My.Resources.Resources.imgAdsNewEn

            mnuUpdate.Image = My.Resources.Resources.imgAdsEditEn
            mnuUpdate.Enabled = True
            mnuDelete.Image = My.Resources.Resources.imgAdsDeleteEn
            mnuDelete.Enabled = True
            mnuAdd.Image = My.Resources.Resources.imgAdsNewEn
            mnuAdd.Enabled = True
            mnuRefresh.Image = My.Resources.Resources.imgAdsRefreshEn
            mnuRefresh.Enabled = True
        Catch ex As Exception
            Call ErrorReport.errReporting(ex)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Update needs a highlighted row and Delete needs at least one checked row; runs when the
    ''' context menu opens, the selection changes or a check changes, so until then the toolbar
    ''' buttons keep the state set at load.
    ''' </summary>
    Protected Sub ChangeState()
        If lstvDetails.SelectedItems.Count = 0 Then
            UpdateToolStripMenuItem.Enabled = False
            mnuUpdate.Enabled = False
        Else
            UpdateToolStripMenuItem.Enabled = True
            mnuUpdate.Enabled = True
        End If

        If lstvDetails.CheckedItems.Count = 0 Then
            DeleteToolStripMenuItem.Enabled = False
            mnuDelete.Enabled = False
        Else
            DeleteToolStripMenuItem.Enabled = True
            mnuDelete.Enabled = True
        End If
    End Sub
    Private Sub ConMnuMain_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ConMnuMain.Opening
        Try
            ChangeState()
        Catch ex As Exception
            Call ErrorReport.errReporting(ex)
        End Try
    End Sub
    Private Sub lstvAds_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstvDetails.SelectedIndexChanged
        Try
            ChangeState()
            Call ShowProperties()
        Catch ex As Exception
            Call ErrorReport.errReporting(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Loads a fresh Ads record for the highlighted row into the grid; when nothing is selected or
    ''' the load fails, the grid keeps its previous object.
    ''' </summary>
    Protected Overridable Sub ShowProperties()
        If lstvDetails.SelectedItems.Count > 0 Then
            Dim intId As Integer = lstvDetails.SelectedItems(0).SubItems(0).Tag
            Dim objAds As New Ads
            If objAds.LoadByPrimaryKey(intId) Then PropGrid.SelectedObject = objAds
        End If
    End Sub
    Private Sub lstvAds_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles lstvDetails.ItemChecked
        Try
            ChangeState()
        Catch ex As Exception
            Call ErrorReport.errReporting(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Every edit in the grid is saved at once through a late-bound save on the selected object,
    ''' then mirrored into the list row.
    ''' </summary>
    Private Sub PropGrid_PropertyValueChanged(ByVal s As Object, ByVal e As System.Windows.Forms.PropertyValueChangedEventArgs) Handles PropGrid.PropertyValueChanged
        Try
            PropGrid.SelectedObject.save()
            Call RefreshRow()
        Catch ex As Exception
            Call ErrorReport.errReporting(ex)
        End Try
    End Sub

    ''' <summary>
    ''' These two items act only on the property grid's expanded categories, not on the ad data.
    ''' </summary>
    Private Sub CollapseAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CollapseAllToolStripMenuItem.Click
        PropGrid.CollapseAllGridItems()
    End Sub

    Private Sub ExpandAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExpandAllToolStripMenuItem.Click
        PropGrid.ExpandAllGridItems()
    End Sub
End Class
