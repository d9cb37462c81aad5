Imports Talvavex
<TestFixture> Public Class RepositoryTests

    ''' <summary>
    ''' Types each keyword and clicks Add, then Save. If the dialog is still open after Save,
    ''' meaning the save was refused, Cancel closes it so the Create click returns.
    ''' </summary>
    Private Shared Sub CreateThroughDialog(ByVal frm As frmManageRepository, ByVal name As String, ByVal ParamArray words As String())
        UI.WhenOpen(Of frmCreateRepository)(Sub(d)
                                                 d.txtName.Text = name
                                                 For Each w In words
                                                     d.txtKeyword.Text = w
                                                     d.btnAdd.PerformClick()
                                                 Next
                                                 d.btnSave.PerformClick()
                                                 UI.Pump(300)
                                                 If d.Visible Then d.btnCancel.PerformClick()
                                             End Sub)
        frm.CreateToolStripMenuItem.PerformClick()
    End Sub

    <Test> Public Sub CreateListShowPropertiesAndDelete()
        Dim frm As New frmManageRepository
        frm.Show()
        UI.Pump(300)
        CreateThroughDialog(frm, "cars", "ford", "audi", "fiat")
        Assert.Contains("cars", Fixtures.Titles(frm.lstvDetails))
        Dim item = frm.lstvDetails.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "cars")
        item.Selected = True
        UI.Pump(100)
        Dim repo = DirectCast(frm.PropGrid.SelectedObject, Repository)
        Assert.AreEqual("cars", repo.Name)
        ' The three keywords added give NumberOfKeyWords 3, and the size is expected to read "0
        ' KB".
        Assert.AreEqual(3, repo.NumberOfKeyWords)
        Assert.AreEqual("0 KB", repo.Size)
        item.Checked = True
        frm.DeleteToolStripMenuItem.PerformClick()
        ' Delete acts on the checked row and removes its "<name>.rep" file from repositoryPath.
        Assert.IsFalse(IO.File.Exists(IO.Path.Combine(Talvavex.My.Settings.repositoryPath, "cars.rep")))
        Assert.IsFalse(Fixtures.Titles(frm.lstvDetails).Contains("cars"))
        frm.Dispose()
    End Sub

    <Test> Public Sub DuplicateOrEmptyRepositoryIsRefused()
        Dim frm As New frmManageRepository
        frm.Show()
        UI.Pump(300)
        CreateThroughDialog(frm, "pets", "cat")
        UI.Messages.Clear()
        ' A second "pets" is refused as a duplicate, and "empty", with no keywords, is refused as
        ' empty.
        CreateThroughDialog(frm, "pets", "dog")
        CreateThroughDialog(frm, "empty")
        CollectionAssert.AreEqual({Talvavex.My.Resources.msgErrorRepoNameDuplicate, Talvavex.My.Resources.msgErrorRepoEmpty}, UI.Messages)
        ' The file still holds only "cat", so the refused duplicate did not overwrite it.
        CollectionAssert.AreEqual({"cat"}, IO.File.ReadAllLines(IO.Path.Combine(Talvavex.My.Settings.repositoryPath, "pets.rep")))
        frm.Dispose()
    End Sub
End Class
