Public Class frmManageAccounts

    ''' <summary>
    ''' The columns are cleared before adding, so these four replace any inherited ones, and their
    ''' order fixes the sub-item indexes that RefreshRow writes to.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        With lstvDetails.Columns
            .Clear()
            .Add("First Name", 150, HorizontalAlignment.Left)
            .Add("Last Name", 150, HorizontalAlignment.Left)
            .Add("Phone Number", 150, HorizontalAlignment.Left)
            .Add("Email", 150, HorizontalAlignment.Left)
        End With
    End Sub

    ''' <summary>
    ''' Enables the toolbar and context-menu commands and gives them account images; any exception
    ''' goes to ErrorReport instead of escaping the override.
    ''' </summary>
    Protected Overrides Sub InitializeToolBarImages()
        Try
            Me.RefreshToolStripMenuItem.Enabled = True
            Me.RefreshToolStripMenuItem.Image = My.Resources.imgAccountRefreshEn

            Me.UpdateToolStripMenuItem.Enabled = True
            Me.UpdateToolStripMenuItem.Image = My.Resources.imgAccountEditEn

            Me.DeleteToolStripMenuItem.Enabled = True
            Me.DeleteToolStripMenuItem.Image = My.Resources.imgAccountDeleteEn

            Me.CreateToolStripMenuItem.Enabled = True
            Me.CreateToolStripMenuItem.Image = My.Resources.imgAccountNewEn

            'Context Menu Account
            Me.mnuUpdate.Image = My.Resources.imgAccountEditEn
            Me.mnuUpdate.Enabled = True
            Me.mnuDelete.Image = My.Resources.imgAccountDeleteEn
            Me.mnuDelete.Enabled = True
            Me.mnuAdd.Image = My.Resources.imgAccountNewEn
            Me.mnuAdd.Enabled = True
            Me.mnuRefresh.Image = My.Resources.imgAccountRefreshEn
            Me.mnuRefresh.Enabled = True

        Catch ex As Exception
            ErrorReport.errReporting(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the list from every stored account, keeping each account's ID in the first cell's
    ''' Tag for the delete, update and properties commands.
    ''' </summary>
    Protected Overrides Sub RefreshView()
        Dim oAccounts As New Accounts
        Dim Item As ListViewItem

        lstvDetails.Items.Clear()

        If oAccounts.LoadAll Then
            oAccounts.Rewind()
            ' Do...Loop While runs the body before testing MoveNext, so the row current after
            ' Rewind is added first and each later MoveNext adds one more.
            Do
                Item = lstvDetails.Items.Add(oAccounts.FldFirstName)
                Item.SubItems(0).Tag = oAccounts.FldID
                Item.SubItems.Add(oAccounts.FldLastName)
                Item.SubItems.Add(oAccounts.FldPhoneNumber)
                Item.SubItems.Add(oAccounts.FldEmail)
                ' Lets the window handle pending messages between rows.
                Application.DoEvents()
            Loop While oAccounts.MoveNext
        End If

    End Sub
    ''' <summary>
    ''' Deletes every checked row, not the selected one, and only after the user answers Yes.
    ''' </summary>
    Protected Overrides Sub ObjDelete()
        If MessageBox.Show("Are you sure you want to delete the selected Account?", "Warning", _
            MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then Exit Sub

        Dim iID As Integer

        Dim oItem As ListViewItem
        Dim oAccount As New Accounts

        For Each oItem In lstvDetails.Items
            If oItem.Checked Then
                iID = oItem.SubItems(0).Tag
                ' Only an account that still loads by its ID is deleted and removed from the list;
                ' other checked rows stay as they are.
                If oAccount.LoadByPrimaryKey(iID) Then
                    oAccount.MarkAsDeleted()
                    oAccount.Save()
                    oItem.Remove()
                End If
                Application.DoEvents()
            End If
        Next

    End Sub
    Protected Overrides Sub ObjUpdate()
        If Me.lstvDetails.SelectedItems.Count <= 0 Then Exit Sub
        ' The Tag is converted to Integer implicitly, so a Tag of Nothing gives 0, which the check
        ' below treats as no account.
        Dim iID As Integer = Me.lstvDetails.SelectedItems(0).SubItems(0).Tag
        Dim UpdateAccount As frmCreateAccount
        If iID = 0 Then Exit Sub

        UpdateAccount = New frmCreateAccount(iID)
        ' ShowDialog blocks until the edit form closes, so the reload below shows the saved
        ' changes.
        UpdateAccount.ShowDialog()

        RefreshView()   'Refresh the view

    End Sub
    Protected Overrides Sub ObjNew()

        ' The form built without an ID is used to create a new account.
        Dim oNewAccount = New frmCreateAccount
        oNewAccount.ShowDialog()

        RefreshView()   'Refresh the view

    End Sub
    Protected Overrides Sub ShowProperties()
        If Me.lstvDetails.SelectedItems.Count > 0 Then
            ' Loads a fresh copy of the account so the property grid edits a stored record.
            Dim lID As Integer = Me.lstvDetails.SelectedItems(0).SubItems(0).Tag
            Dim oAccount As New Accounts

            If oAccount.LoadByPrimaryKey(lID) Then
                Me.PropGrid.SelectedObject = oAccount
            End If

        End If
    End Sub

    ''' <summary>
    ''' Copies the grid's account values back into the selected row without a full reload.
    ''' </summary>
    Protected Overrides Sub RefreshRow()

        If Me.PropGrid.SelectedObject Is Nothing Then Exit Sub
        If Me.lstvDetails.SelectedItems.Count = 0 Then Exit Sub

        ' These are late-bound calls on the grid's Object; sub-items 0 to 3 follow the column
        ' order set in OnLoad.
        Me.lstvDetails.SelectedItems(0).SubItems(0).Text = Me.PropGrid.SelectedObject.fldFirstname
        Me.lstvDetails.SelectedItems(0).SubItems(1).Text = Me.PropGrid.SelectedObject.fldlastname
        Me.lstvDetails.SelectedItems(0).SubItems(2).Text = Me.PropGrid.SelectedObject.fldphonenumber
        Me.lstvDetails.SelectedItems(0).SubItems(3).Text = Me.PropGrid.SelectedObject.fldemail

    End Sub
End Class
