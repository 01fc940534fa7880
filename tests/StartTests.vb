<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Seeds two counters with 7, then expects a shown window to select format 0, put the desktop path
''' in TextBox1 and reset the counters to 1, 0, 0, 0, 0.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub ANewWindowStartsOnTheFirstFormatWithTheDesktopAsOutput()
        AppSettings.Rcensignumber1 = 7
        AppSettings.Rcensignumber3 = 7
        Using form As New OptionsForm()
            form.Show()
            Assert.Equal(0, form.cboOutputFormat.SelectedIndex)
            Assert.Equal(Environment.GetFolderPath(Environment.SpecialFolder.Desktop), form.TextBox1.Text)
            Assert.Equal({1, 0, 0, 0, 0}, {AppSettings.Rcensignumber1, AppSettings.Rcensignumber2, AppSettings.Rcensignumber3, AppSettings.Rcensignumber4, AppSettings.Rcensignumber5})
        End Using
    End Sub

End Class
