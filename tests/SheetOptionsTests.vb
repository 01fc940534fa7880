''' <summary>
''' Checks ExportDialog against the five sheet fields in AppSettings: the settings button opens it
''' as a modal owned by the window, it loads the stored choice, picking all sheets turns on merging,
''' and only OK writes back. These fields are shared module state, so each test sets all five first
''' through Store.
''' </summary>
Public Class SheetOptionsTests

    ''' <summary>
    ''' Parameters and Stored both follow the order rt, rv, ru, rw, rx, so {0, 0, 1, 0, 0} means ru
    ''' alone is set.
    ''' </summary>
    Private Shared Sub Store(ByVal rt As Integer, ByVal rv As Integer, ByVal ru As Integer, ByVal rw As Integer, ByVal rx As Integer)
        AppSettings.rt = rt
        AppSettings.rv = rv
        AppSettings.ru = ru
        AppSettings.rw = rw
        AppSettings.rx = rx
    End Sub

    Private Shared Function Stored() As Integer()
        Return {AppSettings.rt, AppSettings.rv, AppSettings.ru, AppSettings.rw, AppSettings.rx}
    End Function

    <Fact>
    Public Sub TheSettingsButtonOpensTheSheetOptionsOverTheWindow()
        Using form As New OptionsForm(), answer As New ModalAnswer(DialogResult.Cancel)
            form.Show()
            form.SheetsButton.PerformClick()
            Dim dialog As Form = Assert.Single(answer.Answered)
            Assert.IsType(Of ExportDialog)(dialog)
            Assert.Same(form, dialog.Owner)
        End Using
    End Sub

    <Fact>
    Public Sub TheDialogLoadsTheStoredChoice()
        ' With rv and rx set, the all-sheets and separate-files radios must load checked; the next
        ' block sets ru alone and expects the first-sheet radio.
        Store(0, 1, 0, 0, 1)
        Using dialog As New ExportDialog()
            dialog.Show()
            Assert.True(dialog.AllSheetsRadio.Checked)
            Assert.True(dialog.CreateSeparateRadio.Checked)
            Assert.False(dialog.MergeAllRadio.Checked)
        End Using
        Store(0, 0, 1, 0, 0)
        Using dialog As New ExportDialog()
            dialog.Show()
            Assert.True(dialog.FirstSheetRadio.Checked)
            Assert.False(dialog.ActiveSheetRadio.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub ChoosingAllSheetsMergesAndEnablesBothSubOptions()
        Store(1, 0, 0, 0, 0)
        Using dialog As New ExportDialog()
            dialog.Show()
            ' Starting from rt, the click must clear the active-sheet radio, pick merging by
            ' default and enable both sub-options.
            dialog.AllSheetsRadio.PerformClick()
            Assert.False(dialog.ActiveSheetRadio.Checked)
            Assert.True(dialog.MergeAllRadio.Checked)
            Assert.True(dialog.MergeAllRadio.Enabled)
            Assert.True(dialog.CreateSeparateRadio.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub OkStoresTheChoiceAndCancelLeavesIt()
        Store(0, 1, 0, 1, 0)
        Using dialog As New ExportDialog()
            dialog.Show()
            dialog.FirstSheetRadio.PerformClick()
            dialog.CancelButton.PerformClick()
            Assert.Equal({0, 1, 0, 1, 0}, Stored())
        End Using
        Using dialog As New ExportDialog()
            dialog.Show()
            dialog.FirstSheetRadio.PerformClick()
            ' Cancel left the stored {0, 1, 0, 1, 0} untouched; OK after choosing the first sheet
            ' must set ru and clear rv and rw.
            dialog.OkButton.PerformClick()
            Assert.Equal({0, 0, 1, 0, 0}, Stored())
        End Using
    End Sub

End Class
