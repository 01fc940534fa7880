''' <summary>
''' Copies a set of AppSettings flags onto the sheet-choice radio buttons when the form loads, and
''' writes them back when OK is clicked. The CheckedChanged handlers keep the choices exclusive by
''' hand. Picking any of the three sheet options clears the other two, and the merge/separate pair
''' is enabled only under all sheets. Loading works by setting Checked, so these same handlers also
''' run during load and shape the final state.
''' </summary>
Public Class ExportDialog
    Private Sub ExportDialog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        loadRadioButtonFromSettingFile()
    End Sub
    Private Sub loadRadioButtonFromSettingFile()
        ' The flags are tested in the order rt, rv, ru, so if more than one is 1, the first match
        ' wins.
        If AppSettings.rt = 1 Then
            ActiveSheetRadio.Checked = True
        ElseIf AppSettings.rv = 1 Then
            AllSheetsRadio.Checked = True
            ' Checking AllSheetsRadio above already ran its handler, which defaults MergeAllRadio
            ' to checked. With rw=0 and rx=1, CreateSeparateRadio is checked next, and its handler
            ' clears Merge.
            If AppSettings.rw = 1 Then
                MergeAllRadio.Checked = True
            ElseIf AppSettings.rx = 1 Then
                CreateSeparateRadio.Checked = True
            End If
        ElseIf AppSettings.ru = 1 Then
            FirstSheetRadio.Checked = True
        End If
    End Sub

    Private Sub FirstSheetRadio_CheckedChanged(sender As Object, e As EventArgs) Handles FirstSheetRadio.CheckedChanged
        If FirstSheetRadio.Checked Then
            ActiveSheetRadio.Checked = False
            AllSheetsRadio.Checked = False
            MergeAllRadio.Enabled = False
            CreateSeparateRadio.Enabled = False
        End If
    End Sub

    Private Sub ActiveSheetRadio_CheckedChanged(sender As Object, e As EventArgs) Handles ActiveSheetRadio.CheckedChanged
        If ActiveSheetRadio.Checked Then
            FirstSheetRadio.Checked = False
            AllSheetsRadio.Checked = False
            MergeAllRadio.Enabled = False
            CreateSeparateRadio.Enabled = False
        End If
    End Sub

    Private Sub AllSheetsRadio_CheckedChanged(sender As Object, e As EventArgs) Handles AllSheetsRadio.CheckedChanged

        If AllSheetsRadio.Checked Then
            ActiveSheetRadio.Checked = False
            FirstSheetRadio.Checked = False

            ' Re-enables the sub-options that the other two handlers disable, and picks Merge as
            ' the default so that a sub-option is checked whenever all sheets is chosen.
            MergeAllRadio.Enabled = True
            MergeAllRadio.Checked = True
            CreateSeparateRadio.Enabled = True
        End If
    End Sub

    Private Sub CancelButton_Click(sender As Object, e As EventArgs) Handles CancelButton.Click

    End Sub

    Private Sub OkButton_Click(sender As Object, e As EventArgs) Handles OkButton.Click

        ' Each branch writes 1 to the chosen flag and 0 to the rest, so the load order above reads
        ' back the same choice.
        If ActiveSheetRadio.Checked Then
            AppSettings.rt = 1
            AppSettings.rv = 0
            AppSettings.ru = 0
            AppSettings.rw = 0
            AppSettings.rx = 0
        ElseIf FirstSheetRadio.Checked Then
            AppSettings.rt = 0
            AppSettings.rv = 0
            AppSettings.ru = 1
            AppSettings.rw = 0
            AppSettings.rx = 0
        ElseIf AllSheetsRadio.Checked Then
            AppSettings.rt = 0
            AppSettings.rv = 1
            AppSettings.ru = 0

            If MergeAllRadio.Checked Then
                AppSettings.rw = 1
                AppSettings.rx = 0
            ElseIf CreateSeparateRadio.Checked Then
                AppSettings.rx = 1
                AppSettings.rw = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Merge and separate clear each other here because the code, not a shared group, keeps them
    ''' exclusive.
    ''' </summary>
    Private Sub MergeAllRadio_CheckedChanged(sender As Object, e As EventArgs) Handles MergeAllRadio.CheckedChanged
        If MergeAllRadio.Checked Then
            CreateSeparateRadio.Checked = False
        End If
    End Sub

    Private Sub CreateSeparateRadio_CheckedChanged(sender As Object, e As EventArgs) Handles CreateSeparateRadio.CheckedChanged
        If CreateSeparateRadio.Checked Then
            MergeAllRadio.Checked = False
        End If
    End Sub
End Class
