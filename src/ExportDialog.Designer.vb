<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExportDialog
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.FirstSheetGroup = New System.Windows.Forms.GroupBox()
        Me.FirstSheetRadio = New System.Windows.Forms.RadioButton()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.AllSheetsGroup = New System.Windows.Forms.GroupBox()
        Me.SubOptionsGroup = New System.Windows.Forms.GroupBox()
        Me.CreateSeparateRadio = New System.Windows.Forms.RadioButton()
        Me.MergeAllRadio = New System.Windows.Forms.RadioButton()
        Me.AllSheetsRadio = New System.Windows.Forms.RadioButton()
        Me.ActiveSheetGroup = New System.Windows.Forms.GroupBox()
        Me.ActiveSheetRadio = New System.Windows.Forms.RadioButton()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.FirstSheetGroup.SuspendLayout()
        Me.AllSheetsGroup.SuspendLayout()
        Me.SubOptionsGroup.SuspendLayout()
        Me.ActiveSheetGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'FirstSheetGroup
        '
        Me.FirstSheetGroup.Controls.Add(Me.FirstSheetRadio)
        Me.FirstSheetGroup.Font = New System.Drawing.Font(Resources.StringTable.GetString5(), 10.0!, System.Drawing.FontStyle.Bold)
        Me.FirstSheetGroup.ForeColor = System.Drawing.Color.CadetBlue
        Me.FirstSheetGroup.Location = New System.Drawing.Point(11, 68)
        Me.FirstSheetGroup.Name = Resources.StringTable.GetString427()
        Me.FirstSheetGroup.Size = New System.Drawing.Size(294, 52)
        Me.FirstSheetGroup.TabIndex = 0
        Me.FirstSheetGroup.TabStop = False
        '
        'FirstSheetRadio
        '
        Me.FirstSheetRadio.AutoSize = True
        Me.FirstSheetRadio.Font = New System.Drawing.Font(Resources.StringTable.GetString5(), 9.0!)
        Me.FirstSheetRadio.ForeColor = System.Drawing.Color.CadetBlue
        Me.FirstSheetRadio.Location = New System.Drawing.Point(15, 20)
        Me.FirstSheetRadio.Name = Resources.StringTable.GetString428()
        Me.FirstSheetRadio.Size = New System.Drawing.Size(170, 18)
        Me.FirstSheetRadio.TabIndex = 0
        Me.FirstSheetRadio.Text = Resources.StringTable.GetString429()
        Me.FirstSheetRadio.UseVisualStyleBackColor = True
        '
        'OkButton
        '
        Me.OkButton.BackColor = System.Drawing.Color.CadetBlue
        Me.OkButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OkButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OkButton.Font = New System.Drawing.Font(Resources.StringTable.GetString220(), 12.0!, System.Drawing.FontStyle.Bold)
        Me.OkButton.ForeColor = System.Drawing.Color.GhostWhite
        Me.OkButton.Location = New System.Drawing.Point(72, 250)
        Me.OkButton.Name = Resources.StringTable.GetString430()
        Me.OkButton.Size = New System.Drawing.Size(83, 35)
        Me.OkButton.TabIndex = 1
        Me.OkButton.Text = Resources.StringTable.GetString431()
        Me.OkButton.UseVisualStyleBackColor = False
        '
        'AllSheetsGroup
        '
        Me.AllSheetsGroup.Controls.Add(Me.SubOptionsGroup)
        Me.AllSheetsGroup.Controls.Add(Me.AllSheetsRadio)
        Me.AllSheetsGroup.Font = New System.Drawing.Font(Resources.StringTable.GetString5(), 10.0!, System.Drawing.FontStyle.Bold)
        Me.AllSheetsGroup.ForeColor = System.Drawing.Color.CadetBlue
        Me.AllSheetsGroup.Location = New System.Drawing.Point(11, 120)
        Me.AllSheetsGroup.Name = Resources.StringTable.GetString309()
        Me.AllSheetsGroup.Size = New System.Drawing.Size(294, 105)
        Me.AllSheetsGroup.TabIndex = 0
        Me.AllSheetsGroup.TabStop = False
        '
        'SubOptionsGroup
        '
        Me.SubOptionsGroup.Controls.Add(Me.CreateSeparateRadio)
        Me.SubOptionsGroup.Controls.Add(Me.MergeAllRadio)
        Me.SubOptionsGroup.Location = New System.Drawing.Point(29, 32)
        Me.SubOptionsGroup.Name = Resources.StringTable.GetString432()
        Me.SubOptionsGroup.Size = New System.Drawing.Size(258, 64)
        Me.SubOptionsGroup.TabIndex = 3
        Me.SubOptionsGroup.TabStop = False
        '
        'CreateSeparateRadio
        '
        Me.CreateSeparateRadio.AutoSize = True
        Me.CreateSeparateRadio.Enabled = False
        Me.CreateSeparateRadio.Font = New System.Drawing.Font(Resources.StringTable.GetString5(), 8.75!)
        Me.CreateSeparateRadio.ForeColor = System.Drawing.Color.CadetBlue
        Me.CreateSeparateRadio.Location = New System.Drawing.Point(5, 38)
        Me.CreateSeparateRadio.Name = Resources.StringTable.GetString433()
        Me.CreateSeparateRadio.Size = New System.Drawing.Size(250, 18)
        Me.CreateSeparateRadio.TabIndex = 6
        Me.CreateSeparateRadio.Text = Resources.StringTable.GetString434()
        Me.CreateSeparateRadio.UseVisualStyleBackColor = True
        '
        'MergeAllRadio
        '
        Me.MergeAllRadio.AutoSize = True
        Me.MergeAllRadio.Enabled = False
        Me.MergeAllRadio.Font = New System.Drawing.Font(Resources.StringTable.GetString5(), 8.75!)
        Me.MergeAllRadio.ForeColor = System.Drawing.Color.CadetBlue
        Me.MergeAllRadio.Location = New System.Drawing.Point(5, 13)
        Me.MergeAllRadio.Name = Resources.StringTable.GetString435()
        Me.MergeAllRadio.Size = New System.Drawing.Size(213, 18)
        Me.MergeAllRadio.TabIndex = 5
        Me.MergeAllRadio.Text = Resources.StringTable.GetString436()
        Me.MergeAllRadio.UseVisualStyleBackColor = True
        '
        'AllSheetsRadio
        '
        Me.AllSheetsRadio.AutoSize = True
        Me.AllSheetsRadio.Font = New System.Drawing.Font(Resources.StringTable.GetString5(), 9.0!)
        Me.AllSheetsRadio.ForeColor = System.Drawing.Color.CadetBlue
        Me.AllSheetsRadio.Location = New System.Drawing.Point(15, 16)
        Me.AllSheetsRadio.Name = Resources.StringTable.GetString437()
        Me.AllSheetsRadio.Size = New System.Drawing.Size(129, 18)
        Me.AllSheetsRadio.TabIndex = 2
        Me.AllSheetsRadio.Text = Resources.StringTable.GetString438()
        Me.AllSheetsRadio.UseVisualStyleBackColor = True
        '
        'ActiveSheetGroup
        '
        Me.ActiveSheetGroup.Controls.Add(Me.ActiveSheetRadio)
        Me.ActiveSheetGroup.Font = New System.Drawing.Font(Resources.StringTable.GetString5(), 10.0!, System.Drawing.FontStyle.Bold)
        Me.ActiveSheetGroup.ForeColor = System.Drawing.Color.CadetBlue
        Me.ActiveSheetGroup.Location = New System.Drawing.Point(11, 16)
        Me.ActiveSheetGroup.Name = Resources.StringTable.GetString439()
        Me.ActiveSheetGroup.Size = New System.Drawing.Size(294, 52)
        Me.ActiveSheetGroup.TabIndex = 0
        Me.ActiveSheetGroup.TabStop = False
        '
        'ActiveSheetRadio
        '
        Me.ActiveSheetRadio.AutoSize = True
        Me.ActiveSheetRadio.Checked = True
        Me.ActiveSheetRadio.Font = New System.Drawing.Font(Resources.StringTable.GetString5(), 9.0!)
        Me.ActiveSheetRadio.ForeColor = System.Drawing.Color.CadetBlue
        Me.ActiveSheetRadio.Location = New System.Drawing.Point(15, 20)
        Me.ActiveSheetRadio.Name = Resources.StringTable.GetString440()
        Me.ActiveSheetRadio.Size = New System.Drawing.Size(152, 18)
        Me.ActiveSheetRadio.TabIndex = 0
        Me.ActiveSheetRadio.TabStop = True
        Me.ActiveSheetRadio.Text = Resources.StringTable.GetString441()
        Me.ActiveSheetRadio.UseVisualStyleBackColor = True
        '
        'CancelButton
        '
        Me.CancelButton.BackColor = System.Drawing.Color.CadetBlue
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CancelButton.Font = New System.Drawing.Font(Resources.StringTable.GetString220(), 12.0!, System.Drawing.FontStyle.Bold)
        Me.CancelButton.ForeColor = System.Drawing.Color.GhostWhite
        Me.CancelButton.Location = New System.Drawing.Point(163, 250)
        Me.CancelButton.Name = Resources.StringTable.GetString442()
        Me.CancelButton.Size = New System.Drawing.Size(83, 35)
        Me.CancelButton.TabIndex = 1
        Me.CancelButton.Text = Resources.StringTable.GetString298()
        Me.CancelButton.UseVisualStyleBackColor = False
        '
        'ExportDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(318, 293)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.AllSheetsGroup)
        Me.Controls.Add(Me.ActiveSheetGroup)
        Me.Controls.Add(Me.FirstSheetGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = Resources.StringTable.GetString250()
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = Resources.StringTable.GetString250()
        Me.FirstSheetGroup.ResumeLayout(False)
        Me.FirstSheetGroup.PerformLayout()
        Me.AllSheetsGroup.ResumeLayout(False)
        Me.AllSheetsGroup.PerformLayout()
        Me.SubOptionsGroup.ResumeLayout(False)
        Me.SubOptionsGroup.PerformLayout()
        Me.ActiveSheetGroup.ResumeLayout(False)
        Me.ActiveSheetGroup.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents FirstSheetGroup As System.Windows.Forms.GroupBox
    Friend WithEvents FirstSheetRadio As System.Windows.Forms.RadioButton
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents AllSheetsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents AllSheetsRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ActiveSheetGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ActiveSheetRadio As System.Windows.Forms.RadioButton
    Friend WithEvents SubOptionsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents CreateSeparateRadio As System.Windows.Forms.RadioButton
    Friend WithEvents MergeAllRadio As System.Windows.Forms.RadioButton
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
End Class
