Partial Class OptionsForm
    Inherits System.Windows.Forms.Form
    Friend WithEvents SubfoldersRadio As RadioButton
    Friend WithEvents LeftPanel As Panel
    Friend WithEvents FolderPathLabel As Label
    Friend WithEvents Label64 As Label
    Private WithEvents EnableCheckBox As CheckBox
    Private WithEvents WordFilesCheckBox As CheckBox
    Friend WithEvents ContentPanel As Panel
    Friend WithEvents FooterPanel As Panel
    Friend WithEvents Panel27 As Panel
    Friend WithEvents Panel79 As Panel
    Friend WithEvents Panel80 As Panel
    Friend WithEvents DetailsPanel As Panel
    Friend WithEvents ScanButton As Button
    Friend WithEvents CancelScanButton As Button
    Friend WithEvents SummaryPanel As Panel
    Friend WithEvents HintLabel As Label
    Friend WithEvents FilterPanel As Panel
    Friend WithEvents PreviewPanel As Panel
    Friend WithEvents Label18 As Label
    Friend WithEvents SearchTextBox As TextBox
    Friend WithEvents SuffixLabel As Label
    Friend WithEvents ListPanel As Panel
    Friend WithEvents MainLayoutPanel As TableLayoutPanel
    Friend Shadows WithEvents HelpButton As Button
    Friend WithEvents MainMenu As MenuStrip
    Friend WithEvents FileMenuItem As ToolStripMenuItem
    Friend WithEvents OpenMenuItem As ToolStripMenuItem
    Friend WithEvents SaveMenuItem As ToolStripMenuItem
    Friend WithEvents FileSeparator As ToolStripSeparator
    Friend WithEvents ExitMenuItem As ToolStripMenuItem
    Friend WithEvents ToolsMenuItem As ToolStripMenuItem
    Friend WithEvents CopyMenuItem As ToolStripMenuItem
    Friend WithEvents PasteMenuItem As ToolStripMenuItem
    Friend WithEvents UndoMenuItem As ToolStripMenuItem
    Friend WithEvents ActivateMenuItem As ToolStripMenuItem
    Friend WithEvents Separator9 As ToolStripSeparator
    Friend WithEvents HelpMenuItem As ToolStripMenuItem
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents BannerPanel As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents FooterLayoutPanel As TableLayoutPanel
    Friend WithEvents SheetsButton As Button
    Friend WithEvents AddFilesButton As Button
    Friend WithEvents AddFolderButton As Button
    Friend WithEvents RemoveButton As Button
    Friend WithEvents ClearFileListButton As Button
    Friend WithEvents HeaderPanel As Panel
    Friend WithEvents FileCountLabel As Label
    Friend WithEvents BrowseButton As Button
    Friend WithEvents lvExcelFiles As ListView

    ''' <summary>
    ''' Creates the controls that the code uses, lays them out and registers their handlers.
    ''' </summary>
    Private Sub InitializeComponent()
        Me.FileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.FolderDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.Worker1 = New System.ComponentModel.BackgroundWorker()
        Me.Worker2 = New System.ComponentModel.BackgroundWorker()
        Me.MinimizeButton = New System.Windows.Forms.Button()
        Me.ReleaseButton = New System.Windows.Forms.Button()
        Me.AddFilesButton = New System.Windows.Forms.Button()
        Me.AddFolderButton = New System.Windows.Forms.Button()
        Me.RemoveButton = New System.Windows.Forms.Button()
        Me.ClearFileListButton = New System.Windows.Forms.Button()
        Me.SheetsButton = New System.Windows.Forms.Button()
        Me.BrowseButton = New System.Windows.Forms.Button()
        Me.lvExcelFiles = New System.Windows.Forms.ListView()
        Me.FileCountLabel = New System.Windows.Forms.Label()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboOutputFormat = New System.Windows.Forms.ComboBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.StatusLabel1 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.FolderPathLabel = New System.Windows.Forms.Label()
        Me.EnableCheckBox = New System.Windows.Forms.CheckBox()
        Me.WordFilesCheckBox = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.SubfoldersRadio = New System.Windows.Forms.RadioButton()
        Me.ThisFolderRadio = New System.Windows.Forms.RadioButton()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.ScanButton = New System.Windows.Forms.Button()
        Me.CancelScanButton = New System.Windows.Forms.Button()
        '
        'Window buttons
        '
        Me.MinimizeButton.SetBounds(660, 12, 88, 26)
        Me.MinimizeButton.Text = "Minimize"
        Me.ReleaseButton.SetBounds(548, 12, 106, 26)
        Me.ReleaseButton.Text = "Release app"
        '
        'File list buttons
        '
        Me.AddFilesButton.SetBounds(12, 56, 100, 28)
        Me.AddFilesButton.Text = "Add files"
        Me.AddFolderButton.SetBounds(118, 56, 100, 28)
        Me.AddFolderButton.Text = "Add folder"
        Me.RemoveButton.SetBounds(224, 56, 100, 28)
        Me.RemoveButton.Text = "Remove"
        Me.ClearFileListButton.SetBounds(330, 56, 100, 28)
        Me.ClearFileListButton.Text = "Clear list"
        Me.SheetsButton.SetBounds(436, 56, 100, 28)
        Me.SheetsButton.Text = "Sheets..."
        Me.BrowseButton.SetBounds(648, 56, 100, 28)
        Me.BrowseButton.Text = "Output folder"
        Me.BrowseButton.Enabled = False
        '
        'lvExcelFiles, FileCountLabel: the files, with their paths and status, and their count
        '
        Me.lvExcelFiles.SetBounds(12, 92, 736, 300)
        Me.lvExcelFiles.View = System.Windows.Forms.View.Details
        Me.lvExcelFiles.FullRowSelect = True
        Me.lvExcelFiles.Columns.Add("Name", 200)
        Me.lvExcelFiles.Columns.Add("Path", 380)
        Me.lvExcelFiles.Columns.Add("Status", 140)
        Me.FileCountLabel.SetBounds(12, 398, 300, 18)
        '
        'Output folder, format and convert
        '
        Me.CheckBox3.SetBounds(12, 424, 100, 22)
        Me.CheckBox3.Text = "Save into:"
        Me.TextBox1.SetBounds(118, 424, 400, 22)
        Me.Label3.SetBounds(524, 428, 224, 18)
        Me.cboOutputFormat.SetBounds(118, 456, 200, 22)
        Me.cboOutputFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOutputFormat.Items.AddRange(New Object() {"Unicode text", "Text (tab-delimited)", "Mac text", "MS-DOS text", "Unicode CSV", "Mac CSV", "MS-DOS CSV"})
        Me.Button4.SetBounds(648, 452, 100, 32)
        Me.Button4.Text = "Convert"
        Me.Panel9.SetBounds(12, 492, 736, 26)
        Me.Panel9.Visible = False
        Me.Panel9.Controls.Add(Me.StatusLabel1)
        Me.StatusLabel1.SetBounds(0, 4, 736, 18)
        '
        'Panel3: shown while files are added
        '
        Me.Panel3.SetBounds(230, 180, 300, 70)
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Visible = False
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.lblStatus)
        Me.Label2.SetBounds(10, 10, 280, 18)
        Me.lblStatus.SetBounds(10, 38, 280, 18)
        '
        'Panel18: how a folder is scanned
        '
        Me.Panel18.SetBounds(180, 100, 400, 300)
        Me.Panel18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel18.Visible = False
        Me.Panel18.Controls.AddRange(New Control() {Me.FolderPathLabel, Me.EnableCheckBox, Me.WordFilesCheckBox, Me.CheckBox5, Me.ComboBox1, Me.SubfoldersRadio, Me.ThisFolderRadio, Me.CheckBox4, Me.ScanButton, Me.CancelScanButton})
        Me.FolderPathLabel.SetBounds(10, 10, 380, 20)
        Me.EnableCheckBox.SetBounds(10, 40, 300, 22)
        Me.EnableCheckBox.Text = "All files"
        Me.WordFilesCheckBox.SetBounds(10, 66, 300, 22)
        Me.WordFilesCheckBox.Text = "Spreadsheet files"
        Me.WordFilesCheckBox.Checked = True
        Me.CheckBox5.SetBounds(10, 92, 130, 22)
        Me.CheckBox5.Text = "Only the type:"
        Me.ComboBox1.SetBounds(150, 92, 120, 22)
        Me.SubfoldersRadio.SetBounds(10, 130, 300, 22)
        Me.SubfoldersRadio.Text = "With subfolders"
        Me.SubfoldersRadio.Checked = True
        Me.ThisFolderRadio.SetBounds(10, 156, 300, 22)
        Me.ThisFolderRadio.Text = "This folder only"
        Me.CheckBox4.SetBounds(10, 192, 300, 22)
        Me.CheckBox4.Text = "Next time, scan without asking"
        Me.ScanButton.SetBounds(196, 256, 90, 30)
        Me.ScanButton.Text = "Scan"
        Me.CancelScanButton.SetBounds(296, 256, 90, 30)
        Me.CancelScanButton.Text = "Cancel"
        '
        'OptionsForm
        '
        Me.ClientSize = New System.Drawing.Size(760, 530)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Spreadsheet converter"
        Me.Controls.AddRange(New Control() {Me.Panel3, Me.Panel18, Me.MinimizeButton, Me.ReleaseButton, Me.AddFilesButton, Me.AddFolderButton, Me.RemoveButton, Me.ClearFileListButton, Me.SheetsButton, Me.BrowseButton, Me.lvExcelFiles, Me.FileCountLabel, Me.CheckBox3, Me.TextBox1, Me.Label3, Me.cboOutputFormat, Me.Button4, Me.Panel9})
        AddHandler Me.AddFilesButton.Click, AddressOf AddFilesClick
        AddHandler Me.AddFolderButton.Click, AddressOf BrowseFolderClick
        AddHandler Me.RemoveButton.Click, AddressOf RemoveSelectedItems
        AddHandler Me.ClearFileListButton.Click, AddressOf ClearListClick
        AddHandler Me.lvExcelFiles.KeyDown, AddressOf OnListKeyDown
        AddHandler Me.ScanButton.Click, AddressOf ScanFolderClick
        AddHandler Me.CancelScanButton.Click, AddressOf HidePanel
        AddHandler Me.Worker1.DoWork, AddressOf ScanFilesWork
        AddHandler Me.Button4.Click, AddressOf StartProcessing
        AddHandler Me.Worker2.DoWork, AddressOf ConvertWork
        AddHandler Me.SheetsButton.Click, Sub() Call New ExportDialog().ShowDialog(Me)
        AddHandler Me.MinimizeButton.Click, AddressOf MinimizeForm
        AddHandler Me.ReleaseButton.Click, AddressOf ReleaseApplicationClick
    End Sub
End Class
