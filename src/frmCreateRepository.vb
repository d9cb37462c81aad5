''' <summary>
''' Modal dialog that makes a new keyword repository: a name and a list of keywords, written one a
''' line to the repository's file by Save.
''' </summary>
Public Class frmCreateRepository

    Public Sub New()
        InitializeComponent()
        Me.Text = My.Resources.frmCreateRepositoryTitle
        ToolTip1.SetToolTip(txtName, My.Resources.tooltipRepositoryName)
        ToolTip1.SetToolTip(txtKeyword, My.Resources.tooltipRepositoryItem)
        ToolTip1.SetToolTip(btnAdd, My.Resources.tooltipRepositoryAddItem)
        ToolTip1.SetToolTip(lstKeywords, My.Resources.tooltipRepositoryKeywordsList)
        ToolTip1.SetToolTip(btnDelete, My.Resources.tooltipRepositoryDeleteItem)
        ToolTip1.SetToolTip(btnSave, My.Resources.tooltipSave)
    End Sub

    ''' <summary>
    ''' Adds the typed keyword to the list and clears the box for the next one.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Try
            If txtKeyword.Text.Trim <> "" Then lstKeywords.Items.Add(txtKeyword.Text.Trim)
            txtKeyword.Clear()
            txtKeyword.Focus()
        Catch ex As Exception
            Call ErrorReport.errReporting(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Enter in the keyword box adds the keyword.
    ''' </summary>
    Private Sub txtKeyword_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKeyword.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            btnAdd.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Removes the selected keywords from the list.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            For i As Integer = lstKeywords.SelectedIndices.Count - 1 To 0 Step -1
                lstKeywords.Items.RemoveAt(lstKeywords.SelectedIndices(i))
            Next
        Catch ex As Exception
            Call ErrorReport.errReporting(ex)
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If txtName.Text.Trim = "" OrElse lstKeywords.Items.Count = 0 Then
                MessageBox.Show(My.Resources.msgErrorRepoEmpty, My.Resources.msgboxErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Dim keyWords(lstKeywords.Items.Count - 1) As String
            lstKeywords.Items.CopyTo(keyWords, 0)

            Dim oRepo As New Repository
            If Not oRepo.Add(txtName.Text.Trim, keyWords) Then
                MessageBox.Show(My.Resources.msgErrorRepoNameDuplicate, My.Resources.msgboxErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtName.Focus()
                Exit Sub
            End If
            oRepo.Save()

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
