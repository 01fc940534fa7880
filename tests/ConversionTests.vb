''' <summary>
''' Runs whole conversions through Button4 and checks what is left afterwards. With CheckBox3 on, an
''' output folder under a random temp name must be created and BrowseButton stay enabled; with one
''' empty workbook and one absent file listed, both rows must end dark red and the shared ErrorForm
''' must have been shown.
''' </summary>
Public Class ConversionTests

    <Fact>
    Public Sub ConvertingIntoAMissingOutputFolderCreatesIt()
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Using form As New OptionsForm()
            form.Show()
            form.CheckBox3.Checked = True
            form.TextBox1.Text = folder
            form.Button4.PerformClick()
            Assert.True(Directory.Exists(folder))
            Assert.True(form.BrowseButton.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub FilesThatCannotBeConvertedAreMarkedFailed()
        ' The workbook opens in the stand-in and fails at the save; the missing one fails to open.
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        File.WriteAllText(Path.Combine(folder, "book.xls"), "")
        ' ModalAnswer's timer starts before the click, so each error dialog is closed with OK and
        ' the run reaches the asserts.
        Using form As New OptionsForm(), answer As New ModalAnswer(DialogResult.OK)
            form.Show()
            form.lvExcelFiles.Items.Add(New ListViewItem({"book.xls", Path.Combine(folder, "book.xls"), ""}))
            form.lvExcelFiles.Items.Add(New ListViewItem({"gone.xls", Path.Combine(folder, "gone.xls"), ""}))
            form.Button4.PerformClick()
            Assert.Equal(Color.DarkRed, form.lvExcelFiles.Items(0).ForeColor)
            Assert.Equal(Color.DarkRed, form.lvExcelFiles.Items(1).ForeColor)
            Assert.Contains(OptionsHost.ErrorForm, answer.Answered)
        End Using
    End Sub

End Class
