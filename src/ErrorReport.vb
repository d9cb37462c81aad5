''' <summary>
''' Shows an exception's message to the user; every form's handlers report through it.
''' </summary>
Public Module ErrorReport
    Public Sub errReporting(ByVal ex As Exception)
        MessageBox.Show(ex.Message, My.Resources.msgboxErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub
End Module
