' Declares the per-run state that the form's add, scan and convert routines share, plus its
' dialogs, menus, panels, status labels and background workers. The add and scan routines fill
' _fileList for ProcessSelectedFiles. The conversion loop stores the current row and its timing
' here, and the conversion step reads _formatChoice and _fileName and keeps the spreadsheet
' application in _comApplication. Because these values pass through fields rather than arguments,
' each step depends on the one before it having set them, and one conversion must finish before
' the next row overwrites them.
Imports System.Text
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class OptionsForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' _formatChoice is the output-format combo index plus 12, set per file in ConvertCurrentItem.
    ''' Index 0 gives 12 and index 6 gives 18, which is the range SetStage handles.
    ''' </summary>
    Private _formatChoice, _matchCount As Integer
    Private _searchText As String
    ''' <summary>
    ''' _fileName is the source name without extension. When each sheet is saved separately it
    ''' becomes the book name, an underscore and the sheet name, and SaveWorkbook appends it to the
    ''' target folder.
    ''' </summary>
    Private _fileName, _currentLine, _currentFile As String
    Private _outputFolder As String
    Private _currentMatch As System.Text.RegularExpressions.Match
    Private _searchRegex As System.Text.RegularExpressions.Regex
    Private _folderPath As String
    ''' <summary>
    ''' _fileNumber is the 1-based position shown during conversion. It is set to 1 before the loop
    ''' and raised after each row, so three files show 1, 2 and 3.
    ''' </summary>
    Private _processedCount, _totalCount, _errorCount, _fileNumber, _attemptCount As Integer
    Private _nameSuffix As String
    ''' <summary>
    ''' Timing is taken per row: _startTime just before the worker starts and _endTime after it
    ''' finishes, and the end time is recorded only for rows that did not fail.
    ''' </summary>
    Private _startTime, _endTime As Date
    Private _elapsed As TimeSpan
    Private _elapsedText As String
    ''' <summary>
    ''' _fileList is a shared buffer. AddFiles fills it from the dialog, ScanFolder refills it per
    ''' folder with file paths and then with subdirectory names, and ProcessSelectedFiles reads it.
    ''' Callers set it to Nothing after each batch, so it must be filled again before the next
    ''' ProcessSelectedFiles call.
    ''' </summary>
    Private _fileList() As String
    Private _currentItem As ListViewItem
    ''' <summary>
    ''' _comApplication is created on the first conversion and reused for every later row.
    ''' ReleaseComObject quits it and sets it back to Nothing, so the next run starts a fresh
    ''' instance.
    ''' </summary>
    Private _comApplication As Object
    Private _encodingName As String
    Private _searchSettings As SearchSettings
    Private _components As System.ComponentModel.IContainer

    Friend WithEvents _openFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents _folderBrowserDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents _colorDialog As System.Windows.Forms.ColorDialog
    Friend WithEvents _replaceContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _replaceContextMenuPM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _replaceContextMenuTC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _replaceContextMenuMLB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _findContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _findMenuPM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _findMenuTC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _findMenuAD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _findMenuAL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _findMenuMLB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _findMenuAC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _progressBarLabel As System.Windows.Forms.Label
    Friend WithEvents _statusProgressLabel As System.Windows.Forms.Label
    Friend WithEvents _stopButton As System.Windows.Forms.Button
    Friend WithEvents _processingPanel As System.Windows.Forms.Panel
    Friend WithEvents _panel68 As System.Windows.Forms.Panel
    Friend WithEvents _panel69 As System.Windows.Forms.Panel
    Friend WithEvents _panel70 As System.Windows.Forms.Panel
    Friend WithEvents _panel71 As System.Windows.Forms.Panel
    ''' <summary>
    ''' lblStatus shows per-file progress. ProcessSelectedFiles writes it through SetItemText so
    ''' that the write can be moved to the UI thread.
    ''' </summary>
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents _panel73 As System.Windows.Forms.Panel
    Friend WithEvents _label11 As System.Windows.Forms.Label
    Friend WithEvents _backgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents _backgroundWorkerAlt As System.ComponentModel.BackgroundWorker
    Friend WithEvents _mainPanel As System.Windows.Forms.Panel
    Friend WithEvents _processPanel As System.Windows.Forms.Panel
    Friend WithEvents _panel66 As System.Windows.Forms.Panel
    Friend WithEvents _panel65 As System.Windows.Forms.Panel
    Friend WithEvents _panel64 As System.Windows.Forms.Panel
    Friend WithEvents _panel63 As System.Windows.Forms.Panel
    Friend WithEvents _overWriteCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _sameFolderCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _targetFolderButton As System.Windows.Forms.Button
    Friend WithEvents _processButton As System.Windows.Forms.Button
    Friend WithEvents _targetFolderTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _targetFolderCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _searchDirPanel As System.Windows.Forms.Panel
    Friend WithEvents _showSerCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _groupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents _loadOnlyComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _loadOnlyCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _changeFolderButton As System.Windows.Forms.Button
    Friend WithEvents _nativeDirectoryRadio As System.Windows.Forms.RadioButton
    Friend WithEvents _allDirectoriesRadio As System.Windows.Forms.RadioButton
    Friend WithEvents _panel82 As System.Windows.Forms.Panel
    Friend WithEvents _selectedDirLabel As System.Windows.Forms.Label
    Friend WithEvents _allFilesSerCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _panel81 As System.Windows.Forms.Panel
    Friend WithEvents _cancelSerButton As System.Windows.Forms.Button
    Friend WithEvents _loadFilesButton As System.Windows.Forms.Button
    Friend WithEvents _panel83 As System.Windows.Forms.Panel
    Friend WithEvents _label63 As System.Windows.Forms.Label
    Friend WithEvents _suffixTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _mainTableLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents _folderOptionButton As System.Windows.Forms.Button
    Friend WithEvents _menuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents _addFilesMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _addFolderMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _separator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _startFindReplaceMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _toolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _toolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _toolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _filesPanel1 As System.Windows.Forms.Panel
    Friend WithEvents _tableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents _settingsButton As System.Windows.Forms.Button
    Friend WithEvents _removeSelectedButton As System.Windows.Forms.Button
    Friend WithEvents _panel31 As System.Windows.Forms.Panel
    Friend WithEvents _filesLabel As System.Windows.Forms.Label
    Friend WithEvents _openTargetButton As System.Windows.Forms.Button
    Friend WithEvents _columnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents _columnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents _columnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents _statusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents _statusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents _countLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents _statusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' OnFormLoad selects entry 0, and ConvertCurrentItem adds 12 to the selected index. So entries
    ''' 0 to 3 use the first save stage and entries 4 to 6 use the second.
    ''' </summary>
    Friend WithEvents cboOutputFormat As System.Windows.Forms.ComboBox
    Friend WithEvents _label1 As System.Windows.Forms.Label
    Friend WithEvents _otpPanel As System.Windows.Forms.Panel
    Friend WithEvents _label6 As System.Windows.Forms.Label
    Friend WithEvents _label82 As System.Windows.Forms.Label
End Class
