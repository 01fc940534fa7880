Partial Class OptionsForm
    Inherits System.Windows.Forms.Form
    Friend WithEvents RadioOption As RadioButton
    Friend WithEvents LeftPanel As Panel
    Friend WithEvents TitleLabel As Label
    Friend WithEvents Label64 As Label
    Private WithEvents EnableCheckBox As CheckBox
    Private WithEvents WordFilesCheckBox As CheckBox
    Friend WithEvents ContentPanel As Panel
    Friend WithEvents FooterPanel As Panel
    Friend WithEvents Panel27 As Panel
    Friend WithEvents Panel79 As Panel
    Friend WithEvents Panel80 As Panel
    Friend WithEvents DetailsPanel As Panel
    Friend WithEvents ApplyButton As Button
    Friend Shadows WithEvents CancelButton As Button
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
    Friend WithEvents ResetButton As Button
    Friend WithEvents RefreshButton As Button
    Friend WithEvents ExportButton As Button
    Friend WithEvents ImportButton As Button
    Friend WithEvents ClearFileListButton As Button
    Friend WithEvents HeaderPanel As Panel
    Friend WithEvents PathLabel As Label
    Friend WithEvents BrowseButton As Button
    Friend WithEvents FileListView As ListView
End Class
