''' <summary>
''' Checks how OptionsForm edits its file list: clearing only after confirmation, removing just the
''' selected rows, scanning a folder that is not there, and GetFiles with and without subfolders.
''' ListedForm fills lvExcelFiles directly and Names reads the first column back.
''' </summary>
Public Class FileListTests

    ''' <summary>
    ''' Each row holds a name, a full path under the temp folder and an empty third column; no file
    ''' is created, so these rows only feed list operations.
    ''' </summary>
    Private Shared Function ListedForm(ParamArray names() As String) As OptionsForm
        Dim form As New OptionsForm()
        form.Show()
        For Each name As String In names
            form.lvExcelFiles.Items.Add(New ListViewItem({name, Path.Combine(Path.GetTempPath(), name), ""}))
        Next
        Return form
    End Function

    Private Shared Function Names(ByVal form As OptionsForm) As String()
        Return form.lvExcelFiles.Items.Cast(Of ListViewItem)().Select(Function(item) item.Text).ToArray()
    End Function

    <Fact>
    Public Sub ClearingTheListEmptiesItOnlyWhenConfirmed()
        Using form As OptionsForm = ListedForm("a.xls", "b.xls")
            form.BrowseButton.Enabled = True
            ' Each click meets a confirmation: the No answer must leave both rows, the Yes answer
            ' must empty the list.
            Using New ModalAnswer(DialogResult.No)
                form.ClearFileListButton.PerformClick()
            End Using
            Assert.Equal({"a.xls", "b.xls"}, Names(form))

            Using New ModalAnswer(DialogResult.Yes)
                form.ClearFileListButton.PerformClick()
            End Using
            Assert.Empty(Names(form))
            ' The count label must end with the row count, here 0.
            Assert.EndsWith("0", form.FileCountLabel.Text)
            Assert.False(form.BrowseButton.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub RemovingTakesOnlyTheSelectedFiles()
        Using form As OptionsForm = ListedForm("a.xls", "b.xls", "c.xls")
            Using New ModalAnswer(DialogResult.Yes)
                ' Nothing is selected yet, so even a confirmed removal must keep all three rows.
                form.RemoveButton.PerformClick()
                Assert.Equal({"a.xls", "b.xls", "c.xls"}, Names(form))

                form.lvExcelFiles.Items(0).Selected = True
                form.lvExcelFiles.Items(2).Selected = True
                form.RemoveButton.PerformClick()
            End Using
            Assert.Equal({"b.xls"}, Names(form))
            Assert.EndsWith("1", form.FileCountLabel.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ScanningAFolderThatIsGoneSaysSoAndListsNothing()
        Using form As OptionsForm = ListedForm("a.xls"), answer As New ModalAnswer(DialogResult.OK)
            ' A random name under the temp folder is taken to be absent; the scan must show
            ' exactly one dialog, keep the list as it was and hide Panel18 and Panel3.
            form.FolderPathLabel.Text = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
            form.Panel18.Visible = True
            form.ScanButton.PerformClick()
            Assert.Single(answer.Answered)
            Assert.Equal({"a.xls"}, Names(form))
            Assert.False(form.Panel18.Visible)
            Assert.False(form.Panel3.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub GetFilesLooksInSubfoldersOnlyWhenAsked()
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Path.Combine(folder, "sub"))
        File.WriteAllText(Path.Combine(folder, "a.xls"), "")
        File.WriteAllText(Path.Combine(folder, "c.txt"), "")
        File.WriteAllText(Path.Combine(folder, "sub", "b.xls"), "")

        ' Results are sorted before comparing since Directory.GetFiles promises no order; the
        ' *.xls pattern leaves c.txt out, and only AllDirectories reaches sub/b.xls.
        Dim found = Function([option] As GetAllFiles.CustomDirectory.DirectoryOption) GetAllFiles.CustomDirectory.GetFiles(folder, "*.xls", [option]).Select(AddressOf Path.GetFileName).OrderBy(Function(name) name)
        Assert.Equal({"a.xls"}, found(GetAllFiles.CustomDirectory.DirectoryOption.TopDirectoryOnly))
        Assert.Equal({"a.xls", "b.xls"}, found(GetAllFiles.CustomDirectory.DirectoryOption.AllDirectories))
    End Sub

End Class
