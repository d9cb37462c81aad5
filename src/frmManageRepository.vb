''' <summary>
''' Fills a list with the names of the repository files in the configured folder and lets the user
''' create, delete and inspect them through the inherited toolbar and menu commands.
''' </summary>
Public Class frmManageRepository

    ''' <summary>
    ''' Replaces the inherited columns with a single name column and narrows the list pane. It hides
    ''' the update menu entry, since repositories are not edited here, and fills the list at once.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)

        With Me.lstvDetails.Columns
            .Clear()
            .Add("Repository", 180, HorizontalAlignment.Left)
        End With

        SplitContainer1.SplitterDistance = 200

        mnuUpdate.Visible = False

        RefreshView()
    End Sub

    ''' <summary>
    ''' Switches the toolbar buttons and context menu entries for refresh, delete and create to
    ''' repository icons and enables them; the update entries are left untouched.
    ''' </summary>
    Protected Overrides Sub InitializeToolBarImages()
        RefreshToolStripMenuItem.Enabled = True
        RefreshToolStripMenuItem.Image = My.Resources.imgRepositoryRefreshEn
        DeleteToolStripMenuItem.Enabled = True
        DeleteToolStripMenuItem.Image = My.Resources.imgRepositoryDeleteEn
        CreateToolStripMenuItem.Enabled = True
        CreateToolStripMenuItem.Image = My.Resources.imgRepositoryNewEn

        mnuDelete.Image = My.Resources.imgRepositoryDeleteEn
        mnuDelete.Enabled = True
        mnuAdd.Image = My.Resources.imgRepositoryNewEn
        mnuAdd.Enabled = True
        mnuRefresh.Image = My.Resources.imgRepositoryRefreshEn
        mnuRefresh.Enabled = True
    End Sub

    Protected Overrides Sub RefreshView()
        Dim sRepositoryFiles As String()
        Dim sRepositoryFilename As String
        Dim sRepositoryName As String

        ' Files matching *.rep in the configured folder are listed by bare name, and delete and
        ' properties later pass that name to LoadByRepoName.
        sRepositoryFiles = System.IO.Directory.GetFiles(My.Settings.repositoryPath, "*.rep")
        Me.lstvDetails.Items.Clear()
        If (sRepositoryFiles.Length > 0) Then

            For Each sRepositoryFilename In sRepositoryFiles
                ' Strips the folder (up to the last \ or /, as Mono returns /) and extension, so
                ' C:\ads\cars.rep or repository/cars.rep becomes cars.rep and then cars.
                sRepositoryName = sRepositoryFilename.Substring(sRepositoryFilename.LastIndexOfAny(New Char() {"\"c, "/"c}) + 1)
                sRepositoryName = sRepositoryName.Remove(sRepositoryName.Length - ".rep".Length)

                Me.lstvDetails.Items.Add(sRepositoryName)
            Next
        End If

    End Sub

    Protected Overrides Sub ObjDelete()
        Dim oRepo As Repository = New Repository()
        Dim oItem As ListViewItem

        If (MessageBox.Show(My.Resources.msgConfirmDelete, My.Resources.msgboxWarningTitle, MessageBoxButtons.YesNo) = DialogResult.No) Then Exit Sub

        ' One Repository object is reused for every checked row. Each row leaves the list whether
        ' or not its repository was found, and DoEvents lets the list repaint between deletions.
        For Each oItem In Me.lstvDetails.CheckedItems
            If oRepo.LoadByRepoName(oItem.Text) Then
                oRepo.Delete()
            End If

            oItem.Remove()
            My.Application.DoEvents()
        Next

    End Sub

    ''' <summary>
    ''' Shows the creation dialog modally and reloads the list afterwards so a newly written file
    ''' appears.
    ''' </summary>
    Protected Overrides Sub ObjNew()
        Dim newObj As frmCreateRepository

        newObj = New frmCreateRepository()
        newObj.ShowDialog()
        newObj.Dispose()
        RefreshView()
    End Sub

    ''' <summary>
    ''' Only the first selected row is inspected; if its repository cannot be loaded, the grid keeps
    ''' the object it showed before.
    ''' </summary>
    Protected Overrides Sub ShowProperties()
        If (lstvDetails.SelectedItems.Count > 0) Then
            Dim oRepo As Repository = New Repository()

            If oRepo.LoadByRepoName(lstvDetails.SelectedItems(0).Text) Then
                Me.PropGrid.SelectedObject = oRepo
            End If
        End If
    End Sub


End Class
