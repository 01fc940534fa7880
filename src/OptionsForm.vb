' Builds a list of spreadsheet files, either picked in a file dialog or gathered by walking a
' chosen folder and optionally its subfolders, then converts each listed file in turn by driving a
' spreadsheet application through COM late binding. AddFiles and ScanFolder fill _fileList and
' hand it to ProcessSelectedFiles, which adds accepted names to lvExcelFiles through AddListItem.
' ScanFolder starts Worker1 per folder and pumps messages until it is idle, while ScanFilesWork, a
' DoWork-style handler, calls ProcessSelectedFiles. StartProcessing runs Worker2 once per row and
' waits, ConvertCurrentItem opens the workbook and saves it through SetStage, SaveAs and
' SaveWorkbook, and ReleaseComObject quits the application at the end. StopRequested, checked
' between files, halts both the listing and the conversion loops.
Imports System.IO
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.ComponentModel

Partial Public Class OptionsForm
    Inherits System.Windows.Forms.Form

#Region "VARIABLES"
    ''' <summary>
    ''' Set by ConvertCurrentItem or SaveWorkbook when opening or saving fails. StartProcessing
    ''' reads it after each row to choose the colour and status text, then clears it.
    ''' </summary>
    Dim _hadError As Boolean = False
    Dim _grid(,) As String = New String(0, 0) {}

    ''' <summary>
    ''' Mouse position within the form at the last left-button press. OnDragMove uses it to keep
    ''' that point under the cursor, and an X of 0 means no drag is in progress.
    ''' </summary>
    Public DragOffset As New Point()

    Dim _cancelPending As Boolean = False

    ''' <summary>
    ''' Shared stop flag. ProcessSelectedFiles, ScanFolder and StartProcessing clear it when they
    ''' begin and check it between files, and ProcessSelectedFiles also sets it itself when the row
    ''' limit is already reached.
    ''' </summary>
    Public StopRequested As Boolean = False
    Public OptionA As Boolean = False
    Public OptionB As Boolean = False
    Public IncludeWordFiles As Boolean = False
    Public IncludeSerFiles As Boolean = False

    'Current File Number

    'Times

    Dim _isLoaded As Boolean = False
    ''' <summary>
    ''' Source path of the row being converted. ConvertCurrentItem overwrites it with the target
    ''' folder plus a trailing separator after opening the workbook, so once saving starts it holds
    ''' a folder, not the file.
    ''' </summary>
    Dim _currentPath As String = Resources.StringTable.GetString35()
    Dim _currentExtension As String = Resources.StringTable.GetString35()
    Dim _lastFolder As String = Resources.StringTable.GetString35()
    Dim _lastFilter As String = Resources.StringTable.GetString35()
#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

#Region "RIBBON_CONTROL"

#Region "ADD_FILES"

    ''' <summary>
    ''' Lets the user pick several files, shows the progress panel and feeds the chosen paths to
    ''' ProcessSelectedFiles. List redraw is suspended during the add so the rows appear at once,
    ''' and the count label is refreshed afterwards.
    ''' </summary>
    Private Sub AddFiles()
        FileDialog.Multiselect = True
        FileDialog.Filter = Resources.StringTable.GetString69()
        FileDialog.FileName = Nothing
        FileDialog.ShowDialog()
        _fileList = FileDialog.FileNames

        ' A cancelled dialog leaves FileNames empty, so nothing is shown or added and the panel
        ' never appears.
        If _fileList.Length = 0 Then Exit Sub

        Label2.Text = Resources.StringTable.GetString70()
        lblStatus.Text = Resources.StringTable.GetString71()
        Panel3.BringToFront()
        Panel3.Visible = True
        Application.DoEvents()

        Me.lvExcelFiles.BeginUpdate()

        If _fileList.Length > 0 Then
            ProcessSelectedFiles()
            _fileList = Nothing
        End If

        FileCountLabel.Text = Resources.StringTable.GetString72() & lvExcelFiles.Items.Count
        Panel3.Visible = False
        Me.lvExcelFiles.EndUpdate()
    End Sub

    ''' <summary>
    ''' Resets the status labels after AddFiles, including when AddFiles returned early.
    ''' </summary>
    Private Sub AddFilesClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AddFiles()
        Label2.Text = Resources.StringTable.GetString35()
        lblStatus.Text = Resources.StringTable.GetString73()
    End Sub

    ''' <summary>
    ''' Adds each path in _fileList whose name passes the prefix and extension tests to
    ''' lvExcelFiles, numbering status messages from the current row count. On Error Resume Next
    ''' makes a failing statement fall through to the next one rather than ending the batch.
    ''' </summary>
    Private Sub ProcessSelectedFiles()
        On Error Resume Next
        StopRequested = False

        Dim i As Integer
        ' count is the last index, so an empty _fileList gives -1 and the loop body never runs.
        Dim count As Integer = _fileList.Length - 1

        'IF SELECTED FILES GREATER THAN 5 THEN ALLOW USER TO CONTINUE OR STOP
        If AppSettings.NoOfFiles = False Then
            ' When NoOfFiles is False the list is capped at 5 rows. A list that already holds 5
            ' rows ends the call at once and sets StopRequested, so a folder scan stops after its
            ' current batch.
            If lvExcelFiles.Items.Count >= 5 Then
                MsgBox(Resources.StringTable.GetString74(), MsgBoxStyle.OkOnly, Nothing)
                StopRequested = True
                Exit Sub
            End If
        End If

        Dim sFirstLetter As String
        Dim sExtension As String
        ' Index starts after the existing rows and feeds only the status message. It rises for
        ' every name that passes the prefix test, even when the extension is then rejected.
        Dim Index As Object = 0
        Index = lvExcelFiles.Items.Count

        For i = 0 To count
            'IF SELECTED FILES GREATER THAN 5 THEN ALLOW USER TO CONTINUE OR STOP
            If AppSettings.NoOfFiles = False Then
                If lvExcelFiles.Items.Count >= 5 Then
                    MsgBox(Resources.StringTable.GetString75(), MsgBoxStyle.OkOnly, Nothing)
                    ' This ends only the current batch, without setting the flag. A folder scan
                    ' moves to the next folder, where the check above sets it. For example, with
                    ' 3 items listed, choosing 4 files adds 2, then stops.
                    Exit For
                End If
            End If

            Application.DoEvents()

            ' SetItemText is used rather than a direct write so the update can be moved through
            ' Me.Invoke when the label's check asks for it, which matters when the call comes
            ' through ScanFilesWork on a worker.
            SetItemText(lblStatus, lblStatus, Resources.StringTable.GetString76() & Index & Resources.StringTable.GetString77() & Resources.StringTable.GetString78())

            If StopRequested = True Then
                Exit Sub
            End If

            Dim sfile As String
            Dim sFileName As String
            sfile = _fileList(i)
            sFileName = System.IO.Path.GetFileName(sfile)
            ' Holds the first two characters of the file name, or the whole name when it is
            ' shorter. Names starting with the table's prefix are skipped entirely.
            sFirstLetter = Mid(sFileName, 1, 2)

            If sFirstLetter <> Resources.StringTable.GetString79() Then
                ' The extension is lowercased so the comparison with the two accepted extensions
                ' ignores case. For example, Book.XLSX and book.xlsx both compare in lower case.
                sExtension = Path.GetExtension(sfile).ToLower()

                If sExtension = Resources.StringTable.GetString80() Or sExtension = Resources.StringTable.GetString81() Then
                    AddListItem(lvExcelFiles, 0, sFileName, sfile)
                End If

                Index = Index + 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Adds one row to a list control reached only by late binding. If the control's table-named
    ''' check is true, the same call is repeated on the UI thread through Me.Invoke. Otherwise the
    ''' row is added only when a check on the items collection, called with itemPath, returns False.
    ''' </summary>
    Private Sub AddListItem(ByVal target As Object, ByVal imageIndex As Integer, ByVal itemText As String, ByVal itemPath As String)
        If CBool(CallByName(target, Resources.StringTable.GetString82(), CallType.Get)) Then
            Dim d As New AddItemHandler(AddressOf AddListItem)
            Me.Invoke(d, New Object() {target, imageIndex, itemText, itemPath})
        Else
            Dim items As Object = CallByName(target, Resources.StringTable.GetString83(), CallType.Get)
            If CallByName(items, Resources.StringTable.GetString84(), CallType.Get, itemPath) = False Then
                CallByName(CallByName(target, Resources.StringTable.GetString83(), CallType.Get), Resources.StringTable.GetString85(), CallType.Method, itemPath, itemText, imageIndex)
                ' StartProcessing reads SubItems(1) as the source path and writes status into
                ' SubItems(2). So itemPath must be added first, ahead of the three filler values.
                ' Each call targets the item at Count - 1, so these lines must directly follow the
                ' add above.
                CallByName(CallByName(CallByName(target, Resources.StringTable.GetString86(), CallType.Get, CallByName(CallByName(target, Resources.StringTable.GetString83(), CallType.Get), Resources.StringTable.GetString87(), CallType.Get) - 1), Resources.StringTable.GetString88(), CallType.Get), Resources.StringTable.GetString89(), CallType.Method, itemPath)
                CallByName(CallByName(CallByName(target, Resources.StringTable.GetString86(), CallType.Get, CallByName(CallByName(target, Resources.StringTable.GetString83(), CallType.Get), Resources.StringTable.GetString87(), CallType.Get) - 1), Resources.StringTable.GetString88(), CallType.Get), Resources.StringTable.GetString89(), CallType.Method, Resources.StringTable.GetString35())
                CallByName(CallByName(CallByName(target, Resources.StringTable.GetString86(), CallType.Get, CallByName(CallByName(target, Resources.StringTable.GetString83(), CallType.Get), Resources.StringTable.GetString87(), CallType.Get) - 1), Resources.StringTable.GetString88(), CallType.Get), Resources.StringTable.GetString89(), CallType.Method, Resources.StringTable.GetString35())
                CallByName(CallByName(CallByName(target, Resources.StringTable.GetString86(), CallType.Get, CallByName(CallByName(target, Resources.StringTable.GetString83(), CallType.Get), Resources.StringTable.GetString87(), CallType.Get) - 1), Resources.StringTable.GetString88(), CallType.Get), Resources.StringTable.GetString89(), CallType.Method, Resources.StringTable.GetString35())
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes text to a table-named property of label, re-invoking itself through Me.Invoke when
    ''' target's check is true. The target and label parameters are separate, so one control can
    ''' decide the thread while another receives the text.
    ''' </summary>
    Private Sub SetItemText(ByVal target As Object, ByVal label As Object, ByVal text As String)
        If CBool(CallByName(target, Resources.StringTable.GetString82(), CallType.Get)) Then
            Dim d As New SetItemHandler(AddressOf SetItemText)
            Me.Invoke(d, New Object() {target, label, text})
        Else
            CallByName(label, Resources.StringTable.GetString90(), CallType.Let, text)
        End If
    End Sub

    ''' <summary>
    ''' Like AddFilesClick, this resets the status labels whatever BrowseFolder did.
    ''' </summary>
    Private Sub BrowseFolderClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        BrowseFolder()
        Label2.Text = Resources.StringTable.GetString35()
        lblStatus.Text = Resources.StringTable.GetString73()
    End Sub

#End Region

#Region "OPEN FOLDER BROWSE"

    ''' <summary>
    ''' Asks for a folder, then either scans it at once when CheckBox4 is checked, or shows Panel18
    ''' so the scan can be started from there. ScanFolder hides that panel itself, and HidePanel
    ''' dismisses it.
    ''' </summary>
    Private Sub BrowseFolder()
        On Error Resume Next

        'Component that allows User to Open Folders
        FolderDialog.Description = Resources.StringTable.GetString91()
        ' Resetting this to the value tested below is what lets a cancelled dialog be detected.
        FolderDialog.SelectedPath = Resources.StringTable.GetString35()
        FolderDialog.ShowDialog()

        FolderPathLabel.Text = FolderDialog.SelectedPath

        'Check if user clicked
        If FolderPathLabel.Text = Resources.StringTable.GetString35() Then
            MsgBox(Resources.StringTable.GetString92(), MsgBoxStyle.OkOnly, Nothing)
        Else
            If Not CheckBox4.Checked Then
                ' The panel's top-left corner is placed 210 above and 200 left of the form centre.
                ' On an 800 by 600 form it lands at Left 200, Top 90.
                Panel18.Top = CInt(Me.Height / 2 - 210)
                Panel18.Left = CInt(Me.Width / 2 - 200)
                Panel18.BringToFront()
                Panel18.Visible = True
            Else
                ScanFolder()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lists files from FolderPathLabel's folder, and from every folder beneath it when
    ''' SubfoldersRadio is checked, using a breadth-first walk. subfolders acts as a queue, index is
    ''' the next folder to read, and index_end is the number of folders queued so far.
    ''' </summary>
    Private Sub ScanFolder()

        Panel18.Visible = False

        Label2.Text = Resources.StringTable.GetString70()
        lblStatus.Text = Resources.StringTable.GetString71()

        Panel3.BringToFront()
        Panel3.Visible = True

        Application.DoEvents()

        StopRequested = False

        ' Both exits below call EndUpdate to balance this call.
        lvExcelFiles.BeginUpdate()

        If Directory.Exists(FolderPathLabel.Text) = True Then

            ' With EnableCheckBox checked, the pattern stays GetString93. Otherwise the check
            ' boxes below pick it. If neither is checked, it stays GetString35.
            Dim strExtentionFileType As String = Resources.StringTable.GetString93()
            If EnableCheckBox.Checked = False Then
                strExtentionFileType = Resources.StringTable.GetString35()
                If WordFilesCheckBox.Checked = True Then
                    strExtentionFileType = Resources.StringTable.GetString93()
                End If
                If CheckBox5.Checked = True Then
                    strExtentionFileType = Resources.StringTable.GetString94() + ComboBox1.Text
                End If
            End If

            If SubfoldersRadio.Checked = True Then
                Dim subfolders As New List(Of String)
                Dim index As Integer = 0
                Dim index_end As Integer = 0

                ' Adds base directory to the list
                subfolders.Add(FolderPathLabel.Text)
                ' initial directory sits at 1 item
                index_end = 1
                index = 0
                ' the loop ends when the index = the ending number of directorys to search
                Do
                    ' Example walk: base folder A holds B and C, and B holds D. A is read first
                    ' and index_end becomes 3, then B raises it to 4, then C and D are read, and
                    ' the loop ends when index reaches 4.
                    Dim dir As String = subfolders(index)
                    Application.DoEvents()

                    Try
                        ' The option searches this one folder alone. Subfolders are
                        ' covered by the surrounding loop, not by that option.
                        _fileList = GetAllFiles.CustomDirectory.GetFiles(dir, strExtentionFileType.Replace(Resources.StringTable.GetString94(), Resources.StringTable.GetString95()), GetAllFiles.CustomDirectory.DirectoryOption.TopDirectoryOnly)
                        If _fileList.Length > 0 Then
                            ' Worker1 is started and then polled with DoEvents. This keeps the UI
                            ' responsive, while ScanFolder still waits for each folder's batch to
                            ' finish before it reuses _fileList.
                            Worker1.RunWorkerAsync()
                            While Worker1.IsBusy = True
                                Application.DoEvents()
                            End While
                            _fileList = Nothing
                        End If
                    Finally
                        ' index advances in Finally, so it moves past the folder even when
                        ' GetFiles throws.
                        index = index + 1
                    End Try

                    If StopRequested = True Then
                        Exit Do
                    End If

                    ' A folder whose subdirectories cannot be listed is skipped by the empty
                    ' Catch. Its own files were already handled above.
                    Try
                        _fileList = Directory.GetDirectories(dir)

                        If _fileList.Length > 0 Then
                            ' index_end rises by the number of new subdirectories, which keeps it
                            ' equal to subfolders.Count.
                            index_end = index_end + _fileList.Length
                            subfolders.AddRange(_fileList)
                        End If
                        _fileList = Nothing
                    Catch ex As Exception

                    End Try

                    If StopRequested = True Then
                        Exit Do
                    End If

                Loop While index < index_end
            Else
                ' Without SubfoldersRadio only the chosen folder is read, with the same pattern
                ' substitution and the same wait on Worker1.
                _fileList = GetAllFiles.CustomDirectory.GetFiles(FolderPathLabel.Text, strExtentionFileType.Replace(Resources.StringTable.GetString94(), Resources.StringTable.GetString95()), GetAllFiles.CustomDirectory.DirectoryOption.TopDirectoryOnly)

                If _fileList.Length > 0 Then
                    Worker1.RunWorkerAsync()
                    While Worker1.IsBusy = True
                        Application.DoEvents()
                    End While
                    _fileList = Nothing
                End If
            End If
        Else
            MsgBox(Resources.StringTable.GetString96(), MsgBoxStyle.OkOnly, Nothing)
            lvExcelFiles.EndUpdate()
            Panel3.Visible = False
            Exit Sub
        End If

        FileCountLabel.Text = Resources.StringTable.GetString72() & lvExcelFiles.Items.Count
        Panel3.Visible = False
        lvExcelFiles.EndUpdate()
        Label2.Text = Resources.StringTable.GetString35()
        lblStatus.Text = Resources.StringTable.GetString73()

    End Sub

    ''' <summary>
    ''' Worker body with DoWork's signature. It reads _fileList as ScanFolder left it, which is why
    ''' ScanFolder does not touch _fileList until the worker is no longer busy.
    ''' </summary>
    Private Sub ScanFilesWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        ProcessSelectedFiles()
    End Sub

    Private Sub ScanFolderClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ScanFolder()
    End Sub

    Private Sub HidePanel(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Panel18.Visible = False
    End Sub

#End Region

#Region "RUN DELETE LISTVIEW"
    Private Sub ClearListClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Windows File list - Delete All Button

        If lvExcelFiles.Items.Count >= 1 Then
            ' After a Yes answer, all rows are cleared and BrowseButton is disabled. An empty list
            ' only shows a message.
            Dim result As MsgBoxResult = MsgBox(Resources.StringTable.GetString97(), MsgBoxStyle.YesNo, Resources.StringTable.GetString98())

            ' If the user selected yes then delete all
            If result = MsgBoxResult.Yes Then
                lvExcelFiles.Items.Clear()
                BrowseButton.Enabled = False
            End If
        Else
            MsgBox(Resources.StringTable.GetString99(), MsgBoxStyle.OkOnly, Nothing)
        End If

        FileCountLabel.Text = Resources.StringTable.GetString72() & lvExcelFiles.Items.Count
    End Sub

    ''' <summary>
    ''' Removes the selected rows after confirmation. An empty list or an empty selection ends with
    ''' a message before anything is asked.
    ''' </summary>
    Private Sub RemoveSelectedItems(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If Me.lvExcelFiles.Items.Count = 0 Then
            MsgBox(Resources.StringTable.GetString100(), MsgBoxStyle.OkOnly, Nothing)
            Exit Sub
        ElseIf lvExcelFiles.SelectedItems.Count = 0 Then
            MsgBox(Resources.StringTable.GetString101(), MsgBoxStyle.OkOnly, Nothing)
            Exit Sub
        End If

        If MessageBox.Show(Resources.StringTable.GetString102(), Resources.StringTable.GetString103(), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
            'this loop is used to remove selected items from listbox
            Dim lvi As ListViewItem
            For Each lvi In lvExcelFiles.SelectedItems
                lvExcelFiles.Items.Remove(lvi)
            Next
        End If

        ' BrowseButton is turned off only when the list ends up empty, as ClearListClick does.
        If lvExcelFiles.Items.Count = 0 Then
            BrowseButton.Enabled = False
        End If
        FileCountLabel.Text = Resources.StringTable.GetString72() & lvExcelFiles.Items.Count
    End Sub

    ''' <summary>
    ''' Deletes the selected rows without confirmation when the key name matches the table string.
    ''' The count label is refreshed on every key press.
    ''' </summary>
    Private Sub OnListKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        Dim letter As String = e.KeyCode.ToString
        'if button pressed is delete then remove the selected items from the list
        If letter = Resources.StringTable.GetString104() Then
            Dim lvi As ListViewItem
            For Each lvi In lvExcelFiles.SelectedItems
                lvExcelFiles.Items.Remove(lvi)
            Next
        End If

        FileCountLabel.Text = Resources.StringTable.GetString72() & lvExcelFiles.Items.Count
    End Sub

#End Region

#End Region

#Region "CONVERT_FILES"

#Region "WINDOW_PROCESS"

    ''' <summary>
    ''' Fills the combo with the name of each installed font family, in the order
    ''' FontFamily.Families returns them, and selects the first entry.
    ''' </summary>
    Public Sub FillFontFamilies(ByVal ToolStripFonts As ToolStripComboBox)
        ' Grab system fonts
        Dim fonts() As FontFamily = FontFamily.Families
        For Each font As System.Drawing.FontFamily In fonts
            ' Store font
            ToolStripFonts.Items.Add(font.Name)
        Next
        ToolStripFonts.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Selects the first output format and defaults the output folder to the desktop before
    ''' resetting the AppSettings counters.
    ''' </summary>
    Private Sub OnFormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        cboOutputFormat.SelectedIndex = 0

        'Load Output Path as Desktop
        TextBox1.Text = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Desktop)

        ResetCounters()

    End Sub

    Private Sub ResetCounters()
        AppSettings.Rcensignumber1 = 1
        AppSettings.Rcensignumber2 = 0
        AppSettings.Rcensignumber3 = 0
        AppSettings.Rcensignumber4 = 0
        AppSettings.Rcensignumber5 = 0
    End Sub

    ' clicking on the window and dragging it around the screen
    Private Sub OnDragStart(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown

        ' Detect if the mouse button was left clicked on the window then drag it around the screen
        If e.Button = Windows.Forms.MouseButtons.Left Then

            'Sets the original point where it starts when the mouse is clicked down
            DragOffset.X = e.X
            DragOffset.Y = e.Y

        End If

    End Sub

    ''' <summary>
    ''' Moves the form only while the left button is held and the press landed in a band near the
    ''' top, with X above 0 and Y strictly between 0 and 50.
    ''' </summary>
    Private Sub OnDragMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
          Handles Me.MouseMove
        ' Detect if the mouse button was left clicked on the window then drag it around the screen
        If (e.Button = Windows.Forms.MouseButtons.Left And DragOffset.X > 0) And (DragOffset.Y > 0 And DragOffset.Y < 50) Then

            ' Because And binds tighter than Or, this reads as X > 200 Or (X <= 200 And Y <= 24).
            ' A press at X 250, Y 40 drags the form, one at X 150, Y 40 does not, and one at X
            ' 150, Y 20 does.
            If DragOffset.X > 200 Or DragOffset.X <= 200 And DragOffset.Y <= 24 Then
                ' Subtracting the press offset from the screen cursor keeps the grabbed point
                ' under the pointer.
                Me.Left = MousePosition.X - DragOffset.X
                Me.Top = MousePosition.Y - DragOffset.Y
            End If

        End If
    End Sub

    ''' <summary>
    ''' Zeroing the offset makes the X &gt; 0 test in OnDragMove fail until the next press.
    ''' </summary>
    Private Sub OnDragEnd(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        ' If the left mouse button is released the point is reset back to its original value
        If e.Button = Windows.Forms.MouseButtons.Left Then
            DragOffset.X = 0
            DragOffset.Y = 0
        End If
    End Sub

    Private Sub MinimizeForm(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' Releases the spreadsheet application.
    ''' </summary>
    Public Sub ReleaseApplication()
        On Error Resume Next
        ReleaseComObject()
    End Sub

    Private Sub ReleaseApplicationClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ReleaseApplication()
    End Sub

#End Region

#Region "ALL"

#Region "START_STOP"

    ''' <summary>
    ''' Converts every listed row in order, one at a time. For each row it records the source path,
    ''' starts Worker2 and spins DoEvents until the worker is idle, then reports the elapsed time or
    ''' an error. StopRequested is checked only after a row finishes, so a stop takes effect between
    ''' files.
    ''' </summary>
    Public Sub StartProcessing()

        On Error Resume Next
        lvExcelFiles.HideSelection = False
        StatusLabel1.Visible = False
        'Set User Stop to false 
        StopRequested = False

        ' With CheckBox3 checked, output goes to TextBox1's folder, which is created here if
        ' missing. Otherwise ConvertCurrentItem saves beside each source file.
        If CheckBox3.Checked = True Then
            Label3.Text = Resources.StringTable.GetString105()
            If Not Directory.Exists(TextBox1.Text) Then
                Directory.CreateDirectory(TextBox1.Text)
            End If
        End If

        ' This starts at 1 because Label2 shows the 1-based position before the increment below.
        _fileNumber = 1
        _attemptCount = 0

        For Each item As ListViewItem In Me.lvExcelFiles.Items
            item.UseItemStyleForSubItems = True
            item.EnsureVisible()
            item.BackColor = Color.RoyalBlue
            item.ForeColor = Color.AliceBlue

            _currentPath = item.SubItems(1).Text
            ' Keeps the first three characters of the extension, dot included, so .XLSX becomes
            ' .xl.
            _currentExtension = Mid(System.IO.Path.GetExtension(_currentPath), 1, 3).ToLower
            _currentItem = item

            'items that are written on the line that is currently being worked on.
            item.SubItems(2).Text = Resources.StringTable.GetString106()
            lblStatus.Text = Resources.StringTable.GetString71() & item.Text & Resources.StringTable.GetString107() & (item.Index + 1) & Resources.StringTable.GetString108() & lvExcelFiles.Items.Count
            Label2.Text = Resources.StringTable.GetString71() & _fileNumber & Resources.StringTable.GetString109() & lvExcelFiles.Items.Count
            _startTime = Now
            Application.DoEvents()

            ' Worker2 is started only after _currentPath and _currentItem are set. The wait below
            ' stops the next row from overwriting them during a conversion.
            Worker2.RunWorkerAsync()

            'Loops until the conversion of the workbook is completed
            While (Worker2.IsBusy = True)
                Application.DoEvents()
            End While

            _fileNumber = _fileNumber + 1

            If _hadError = False Then

                'time taken to convert the file
                _endTime = Now
                _elapsed = _endTime.Subtract(_startTime)
                ' Only the Minutes and Seconds parts are shown, so a run of 1 hour 2 minutes 5
                ' seconds displays 2 and 5 with the table's unit strings.
                _elapsedText = _elapsed.Minutes.ToString + Resources.StringTable.GetString110() + _elapsed.Seconds.ToString + Resources.StringTable.GetString111()
                'Display time taken to complete.
                item.SubItems(2).Text = Resources.StringTable.GetString112() + _elapsedText
                item.ForeColor = Color.RoyalBlue
            Else
                item.ForeColor = Color.DarkRed
                ' SaveWorkbook sets _hadError on failure. It is cleared here so the next item
                ' starts without it.
                _hadError = False
            End If


            ' With Or, this holds whenever the status differs from GetString113 or equals
            ' GetString35. A DarkRed row then gets the table's failure text unless its status
            ' already contains GetString114.
            If item.SubItems(2).Text <> Resources.StringTable.GetString113() Or item.SubItems(2).Text = Resources.StringTable.GetString35() Then
                If item.ForeColor = Color.DarkRed Then

                    If item.SubItems(2).Text.Contains(Resources.StringTable.GetString114()) = False Then
                        item.SubItems(2).Text = Resources.StringTable.GetString115()
                    End If

                End If
            End If

            'Reset background colour to Transparent 
            item.BackColor = Color.Transparent

            ' The row colour is reset before this check, so a stopped run leaves no row
            ' highlighted.
            If StopRequested = True Then
                Exit For
            End If

            Application.DoEvents()
        Next

        StatusLabel1.Visible = False
        lblStatus.Text = Resources.StringTable.GetString73()

        ' BrowseButton is enabled after a run only when output went to the chosen folder.
        If CheckBox3.Checked = True Then
            BrowseButton.Enabled = True
        End If

        ' The spreadsheet application stays open across all rows and is quit once here, after the
        ' loop, including after a stop.
        ReleaseComObject()

        Panel9.Visible = False
        StatusLabel1.Visible = False
        lblStatus.Text = Resources.StringTable.GetString73()
    End Sub

    ''' <summary>
    ''' Sets two table-named properties to False and calls a table-named method before releasing the
    ''' COM reference. GC.Collect and WaitForPendingFinalizers then run so remaining wrappers are
    ''' finalized. Errors are shown in a message box rather than thrown, and a second call finds
    ''' Nothing and does nothing.
    ''' </summary>
    Public Sub ReleaseComObject()
        Try
            If _comApplication IsNot Nothing Then
                CallByName(_comApplication, Resources.StringTable.GetString116(), CallType.Let, False)
                CallByName(_comApplication, Resources.StringTable.GetString117(), CallType.Let, False)
                CallByName(_comApplication, Resources.StringTable.GetString118(), CallType.Method)
                Marshal.ReleaseComObject(_comApplication)
                _comApplication = Nothing

                GC.Collect()
                GC.WaitForPendingFinalizers()
            End If
        Catch ex As Exception

            MessageBox.Show(ex.Message + ex.StackTrace)
        End Try

    End Sub

    Private Sub ConvertWork()
        ConvertCurrentItem()
    End Sub

    ''' <summary>
    ''' Converts the item that StartProcessing set: opens the workbook at _currentPath, points
    ''' _currentPath and _fileName at the target, makes the sheets that ExportDialog chose active,
    ''' saves through SetStage and closes the workbook without saving it.
    ''' </summary>
    Private Sub ConvertCurrentItem()
        ' Creating the application only when the field is Nothing reuses one instance for every
        ' row until ReleaseComObject clears it.
        If _comApplication Is Nothing Then _comApplication = CreateObject("Excel.Application")
        Dim workbook As Object = Nothing
        Try
            ' A failed open shows the error form and sets _hadError, so StartProcessing colours
            ' the row DarkRed, and the rest of the method is skipped.
            workbook = _comApplication.Workbooks.Open(_currentPath)
        Catch ex As Exception
            OptionsHost.ErrorForm.ShowDialog()
            _hadError = True
            Exit Sub
        End Try

        ' Indexes 0 to 3 give choices 12 to 15 and the first stage, and indexes 4 to 6 give 16 to
        ' 18 and the second stage. For example, index 5 gives 17, stage GetString120 and
        ' SaveAs(22).
        _formatChoice = cboOutputFormat.SelectedIndex + 12
        _fileName = Path.GetFileNameWithoutExtension(_currentPath)
        ' Trimming and then appending one separator leaves exactly one separator, whether or not
        ' the folder in TextBox1 was typed with a trailing one.
        _currentPath = If(CheckBox3.Checked, TextBox1.Text, Path.GetDirectoryName(_currentPath)).TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
        Dim stage As String = If(_formatChoice <= 15, Resources.StringTable.GetString119(), Resources.StringTable.GetString120())

        ' When rv and rx are both 1, each worksheet is activated and saved separately. For
        ' example, book Sales with sheets Jan and Feb is saved as Sales_Jan and Sales_Feb.
        If AppSettings.rv = 1 And AppSettings.rx = 1 Then
            Dim bookName As String = _fileName
            For Each sheet As Object In workbook.Worksheets
                sheet.Activate()
                _fileName = bookName & "_" & sheet.Name
                SetStage(stage)
            Next
        Else
            ' With ru at 1, only the first sheet is saved. With rv and rw at 1, sheet 1 receives
            ' the other sheets' used ranges first. Otherwise whatever sheet is active is saved.
            If AppSettings.ru = 1 Then
                workbook.Worksheets(1).Activate()
            ElseIf AppSettings.rv = 1 And AppSettings.rw = 1 Then
                Dim merged As Object = workbook.Worksheets(1)
                For i As Integer = 2 To workbook.Worksheets.Count
                    ' The paste row is recomputed from the growing used range. If sheet 1 uses
                    ' rows 1 to 10 and sheet 2 uses 4 rows, sheet 2 lands at row 11 and sheet 3 at
                    ' row 15.
                    workbook.Worksheets(i).UsedRange.Copy(merged.Cells(merged.UsedRange.Rows.Count + 1, 1))
                Next
                merged.Activate()
            End If
            SetStage(stage)
        End If
        ' Close(False) closes without saving again, so the copy written through SetStage is the
        ' only output of this call.
        workbook.Close(False)
    End Sub

#End Region

#Region "SAVE_AS"

    ''' <summary>
    ''' A _formatChoice outside 12 to 18, or a stage matching neither case, leaves the item status
    ''' unchanged.
    ''' </summary>
    Private Sub SetStage(ByVal stage As String)

        ' Each choice maps to one fileFormat code passed to SaveAs, and choices 12 and 16 both
        ' give 42.
        Select Case stage
            Case Resources.StringTable.GetString119()
                If _formatChoice = 12 Then
                    SaveAs(42)
                ElseIf _formatChoice = 13 Then
                    SaveAs(-4158)
                ElseIf _formatChoice = 14 Then
                    SaveAs(19)
                ElseIf _formatChoice = 15 Then
                    SaveAs(21)
                End If
            Case Resources.StringTable.GetString120()
                If _formatChoice = 16 Then
                    SaveAs(42)
                ElseIf _formatChoice = 17 Then
                    SaveAs(22)
                ElseIf _formatChoice = 18 Then
                    SaveAs(24)
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Fixes SaveWorkbook's setting argument to 1 for every format.
    ''' </summary>
    Private Sub SaveAs(ByVal fileFormat As Integer)
        SaveWorkbook(fileFormat, 1)
    End Sub

    ''' <summary>
    ''' Calls a table-named method on the object returned by a table-named property of the
    ''' application, passing six values with six matching names through InvokeMember, so they bind
    ''' by name rather than by position. The target is _currentPath, which already ends in a
    ''' separator, followed by _fileName with no extension.
    ''' </summary>
    Private Sub SaveWorkbook(ByVal fileFormat As Integer, ByVal setting As Integer)

        Try
            Dim workbook As Object = CallByName(_comApplication, Resources.StringTable.GetString121(), CallType.Get)
            Dim arguments(5) As Object
            arguments(0) = fileFormat
            arguments(1) = _currentPath & _fileName
            arguments(2) = setting
            arguments(3) = True
            arguments(4) = False
            arguments(5) = False
            Dim argumentNames As String() = New String() {Resources.StringTable.GetString123(), Resources.StringTable.GetString124(), Resources.StringTable.GetString125(), Resources.StringTable.GetString126(), Resources.StringTable.GetString127(), Resources.StringTable.GetString128()}
            workbook.GetType().InvokeMember(Resources.StringTable.GetString122(), BindingFlags.InvokeMethod, Nothing, workbook, arguments, Nothing, Nothing, argumentNames)

        Catch ex As Exception
            ' Any failure, from the property lookup to the save call, shows the error form and
            ' sets _hadError. When every sheet is saved separately, the loop in ConvertCurrentItem
            ' still tries the remaining sheets.
            OptionsHost.ErrorForm.ShowDialog()
            _hadError = True
        End Try

    End Sub

#End Region

#End Region

#End Region

End Class
