Namespace App.Billing.Forms
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> _
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.SelectAllMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolbarPanel = New System.Windows.Forms.Panel
        Me.ExportButton = New System.Windows.Forms.Button
        Me.HintLabel = New System.Windows.Forms.Label
        Me.InfoLabel = New System.Windows.Forms.Label
        Me.FirstButton = New System.Windows.Forms.Button
        Me.EndDatePicker = New System.Windows.Forms.DateTimePicker
        Me.StartDatePicker = New System.Windows.Forms.DateTimePicker
        Me.LeftSplitter = New System.Windows.Forms.Splitter
        Me.MenuSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.PasteMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
        Me.SaveWorker = New System.ComponentModel.BackgroundWorker
        Me.StatusPanel = New System.Windows.Forms.Panel
        Me.FileListView = New System.Windows.Forms.ListView
        Me.NameColumn = New System.Windows.Forms.ColumnHeader
        Me.SizeColumn = New System.Windows.Forms.ColumnHeader
        Me.TypeColumn = New System.Windows.Forms.ColumnHeader
        Me.DateColumn = New System.Windows.Forms.ColumnHeader
        Me.PathColumn = New System.Windows.Forms.ColumnHeader
        Me.FooterPanel = New System.Windows.Forms.Panel
        Me.ContactLinkLabel = New System.Windows.Forms.LinkLabel
        Me.HelpLinkLabel = New System.Windows.Forms.LinkLabel
        Me.SiteLinkLabel = New System.Windows.Forms.LinkLabel
        Me.PathTextBox = New System.Windows.Forms.TextBox
        Me.MainContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.CutMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RightSplitter = New System.Windows.Forms.Splitter
        Me.FilterPanel = New System.Windows.Forms.Panel
        Me.SubtitleLabel = New System.Windows.Forms.Label
        Me.TitleLabel = New System.Windows.Forms.Label
        Me.ContentPanel = New System.Windows.Forms.Panel
        Me.ResultGrid = New System.Windows.Forms.DataGridView
        Me.ProgressBar1 = New Utilities2.ProgressIndicator
        Me.ToolbarPanel.SuspendLayout()
        Me.StatusPanel.SuspendLayout()
        Me.FooterPanel.SuspendLayout()
        Me.MainContextMenu.SuspendLayout()
        Me.FilterPanel.SuspendLayout()
        Me.ContentPanel.SuspendLayout()
        CType(Me.ResultGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SelectAllMenuItem
        '
        Me.SelectAllMenuItem.Name = CStr(LookupResource(23564))
        Me.SelectAllMenuItem.Size = New System.Drawing.Size(100, 22)
        Me.SelectAllMenuItem.Text = CStr(LookupResource(23608))
        '
        'DeleteMenuItem
        '
        Me.DeleteMenuItem.Name = CStr(LookupResource(23616))
        Me.DeleteMenuItem.Size = New System.Drawing.Size(100, 22)
        Me.DeleteMenuItem.Text = CStr(LookupResource(11082))
        '
        'ToolbarPanel
        '
        Me.ToolbarPanel.Controls.Add(Me.ExportButton)
        Me.ToolbarPanel.Controls.Add(Me.HintLabel)
        Me.ToolbarPanel.Controls.Add(Me.InfoLabel)
        Me.ToolbarPanel.Controls.Add(Me.FirstButton)
        Me.ToolbarPanel.Controls.Add(Me.EndDatePicker)
        Me.ToolbarPanel.Controls.Add(Me.StartDatePicker)
        Me.ToolbarPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolbarPanel.Location = New System.Drawing.Point(336, 0)
        Me.ToolbarPanel.Name = CStr(LookupResource(8256))
        Me.ToolbarPanel.Size = New System.Drawing.Size(679, 65)
        Me.ToolbarPanel.TabIndex = 96
        '
        'ExportButton
        '
        Me.ExportButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.ExportButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ExportButton.ForeColor = System.Drawing.Color.White
        Me.ExportButton.Location = New System.Drawing.Point(525, 18)
        Me.ExportButton.Name = CStr(LookupResource(7546))
        Me.ExportButton.Size = New System.Drawing.Size(132, 28)
        Me.ExportButton.TabIndex = 3
        Me.ExportButton.Text = CStr(LookupResource(66580))
        Me.ExportButton.UseVisualStyleBackColor = False
        '
        'HintLabel
        '
        Me.HintLabel.AutoSize = True
        Me.HintLabel.Location = New System.Drawing.Point(15, 25)
        Me.HintLabel.Name = CStr(LookupResource(7572))
        Me.HintLabel.Size = New System.Drawing.Size(53, 12)
        Me.HintLabel.TabIndex = 8
        Me.HintLabel.Text = CStr(LookupResource(23968))
        '
        'InfoLabel
        '
        Me.InfoLabel.AutoSize = True
        Me.InfoLabel.BackColor = System.Drawing.Color.Transparent
        Me.InfoLabel.Location = New System.Drawing.Point(235, 25)
        Me.InfoLabel.Name = CStr(LookupResource(5268))
        Me.InfoLabel.Size = New System.Drawing.Size(17, 12)
        Me.InfoLabel.TabIndex = 9
        Me.InfoLabel.Text = CStr(LookupResource(10286))
        '
        'FirstButton
        '
        Me.FirstButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.FirstButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.FirstButton.ForeColor = System.Drawing.Color.White
        Me.FirstButton.Location = New System.Drawing.Point(420, 18)
        Me.FirstButton.Name = CStr(LookupResource(5222))
        Me.FirstButton.Size = New System.Drawing.Size(99, 28)
        Me.FirstButton.TabIndex = 2
        Me.FirstButton.Text = CStr(LookupResource(10300))
        Me.FirstButton.UseVisualStyleBackColor = False
        '
        'EndDatePicker
        '
        Me.EndDatePicker.CustomFormat = CStr(LookupResource(25912))
        Me.EndDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.EndDatePicker.Location = New System.Drawing.Point(257, 21)
        Me.EndDatePicker.Name = CStr(LookupResource(34980))
        Me.EndDatePicker.Size = New System.Drawing.Size(153, 21)
        Me.EndDatePicker.TabIndex = 1
        '
        'StartDatePicker
        '
        Me.StartDatePicker.CustomFormat = CStr(LookupResource(25912))
        Me.StartDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.StartDatePicker.Location = New System.Drawing.Point(73, 21)
        Me.StartDatePicker.Name = CStr(LookupResource(25954))
        Me.StartDatePicker.Size = New System.Drawing.Size(155, 21)
        Me.StartDatePicker.TabIndex = 0
        '
        'LeftSplitter
        '
        Me.LeftSplitter.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.LeftSplitter.Enabled = False
        Me.LeftSplitter.Location = New System.Drawing.Point(333, 0)
        Me.LeftSplitter.Name = CStr(LookupResource(25890))
        Me.LeftSplitter.Size = New System.Drawing.Size(3, 693)
        Me.LeftSplitter.TabIndex = 95
        Me.LeftSplitter.TabStop = False
        '
        'MenuSeparator
        '
        Me.MenuSeparator.Name = CStr(LookupResource(23522))
        Me.MenuSeparator.Size = New System.Drawing.Size(97, 6)
        '
        'PasteMenuItem
        '
        Me.PasteMenuItem.Name = CStr(LookupResource(23478))
        Me.PasteMenuItem.Size = New System.Drawing.Size(100, 22)
        Me.PasteMenuItem.Text = CStr(LookupResource(8532))
        '
        'StatusPanel
        '
        Me.StatusPanel.Controls.Add(Me.FileListView)
        Me.StatusPanel.Controls.Add(Me.FooterPanel)
        Me.StatusPanel.Controls.Add(Me.PathTextBox)
        Me.StatusPanel.Dock = System.Windows.Forms.DockStyle.Left
        Me.StatusPanel.Location = New System.Drawing.Point(0, 0)
        Me.StatusPanel.Name = CStr(LookupResource(12608))
        Me.StatusPanel.Size = New System.Drawing.Size(333, 693)
        Me.StatusPanel.TabIndex = 94
        '
        'FileListView
        '
        Me.FileListView.CheckBoxes = True
        Me.FileListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.NameColumn, Me.SizeColumn, Me.TypeColumn, Me.DateColumn, Me.PathColumn})
        Me.FileListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FileListView.Font = New System.Drawing.Font(CStr(LookupResource(5214)), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.FileListView.FullRowSelect = True
        Me.FileListView.Location = New System.Drawing.Point(0, 21)
        Me.FileListView.Name = CStr(LookupResource(25860))
        Me.FileListView.ShowItemToolTips = True
        Me.FileListView.Size = New System.Drawing.Size(333, 642)
        Me.FileListView.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.FileListView.TabIndex = 6
        Me.FileListView.UseCompatibleStateImageBehavior = False
        Me.FileListView.View = System.Windows.Forms.View.Details
        '
        'NameColumn
        '
        Me.NameColumn.Text = ""
        Me.NameColumn.Width = 23
        '
        'SizeColumn
        '
        Me.SizeColumn.Text = CStr(LookupResource(10174))
        Me.SizeColumn.Width = 123
        '
        'TypeColumn
        '
        Me.TypeColumn.Text = CStr(LookupResource(12418))
        Me.TypeColumn.Width = 57
        '
        'DateColumn
        '
        Me.DateColumn.Text = CStr(LookupResource(35112))
        Me.DateColumn.Width = 66
        '
        'PathColumn
        '
        Me.PathColumn.Text = CStr(LookupResource(25882))
        Me.PathColumn.Width = 39
        '
        'FooterPanel
        '
        Me.FooterPanel.Controls.Add(Me.ContactLinkLabel)
        Me.FooterPanel.Controls.Add(Me.HelpLinkLabel)
        Me.FooterPanel.Controls.Add(Me.SiteLinkLabel)
        Me.FooterPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FooterPanel.Location = New System.Drawing.Point(0, 663)
        Me.FooterPanel.Name = CStr(LookupResource(14884))
        Me.FooterPanel.Size = New System.Drawing.Size(333, 30)
        Me.FooterPanel.TabIndex = 92
        '
        'ContactLinkLabel
        '
        Me.ContactLinkLabel.AutoSize = True
        Me.ContactLinkLabel.BackColor = System.Drawing.Color.Transparent
        Me.ContactLinkLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ContactLinkLabel.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.ContactLinkLabel.Location = New System.Drawing.Point(120, 9)
        Me.ContactLinkLabel.Name = CStr(LookupResource(35070))
        Me.ContactLinkLabel.Size = New System.Drawing.Size(29, 12)
        Me.ContactLinkLabel.TabIndex = 14
        Me.ContactLinkLabel.TabStop = True
        Me.ContactLinkLabel.Text = CStr(LookupResource(35094))
        '
        'HelpLinkLabel
        '
        Me.HelpLinkLabel.AutoSize = True
        Me.HelpLinkLabel.BackColor = System.Drawing.Color.Transparent
        Me.HelpLinkLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HelpLinkLabel.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.HelpLinkLabel.Location = New System.Drawing.Point(59, 9)
        Me.HelpLinkLabel.Name = CStr(LookupResource(14506))
        Me.HelpLinkLabel.Size = New System.Drawing.Size(41, 12)
        Me.HelpLinkLabel.TabIndex = 13
        Me.HelpLinkLabel.TabStop = True
        Me.HelpLinkLabel.Text = CStr(LookupResource(35102))
        '
        'SiteLinkLabel
        '
        Me.SiteLinkLabel.AutoSize = True
        Me.SiteLinkLabel.BackColor = System.Drawing.Color.Transparent
        Me.SiteLinkLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SiteLinkLabel.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.SiteLinkLabel.Location = New System.Drawing.Point(9, 9)
        Me.SiteLinkLabel.Name = CStr(LookupResource(8188))
        Me.SiteLinkLabel.Size = New System.Drawing.Size(29, 12)
        Me.SiteLinkLabel.TabIndex = 12
        Me.SiteLinkLabel.TabStop = True
        Me.SiteLinkLabel.Text = CStr(LookupResource(23608))
        '
        'PathTextBox
        '
        Me.PathTextBox.ContextMenuStrip = Me.MainContextMenu
        Me.PathTextBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.PathTextBox.Location = New System.Drawing.Point(0, 0)
        Me.PathTextBox.Name = CStr(LookupResource(8540))
        Me.PathTextBox.Size = New System.Drawing.Size(333, 21)
        Me.PathTextBox.TabIndex = 5
        '
        'MainContextMenu
        '
        Me.MainContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CutMenuItem, Me.CopyMenuItem, Me.PasteMenuItem, Me.MenuSeparator, Me.SelectAllMenuItem, Me.DeleteMenuItem})
        Me.MainContextMenu.Name = CStr(LookupResource(15540))
        Me.MainContextMenu.Size = New System.Drawing.Size(101, 120)
        '
        'CutMenuItem
        '
        Me.CutMenuItem.Name = CStr(LookupResource(23382))
        Me.CutMenuItem.Size = New System.Drawing.Size(100, 22)
        Me.CutMenuItem.Text = CStr(LookupResource(23426))
        '
        'CopyMenuItem
        '
        Me.CopyMenuItem.Name = CStr(LookupResource(23434))
        Me.CopyMenuItem.Size = New System.Drawing.Size(100, 22)
        Me.CopyMenuItem.Text = CStr(LookupResource(8580))
        '
        'RightSplitter
        '
        Me.RightSplitter.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.RightSplitter.Dock = System.Windows.Forms.DockStyle.Top
        Me.RightSplitter.Enabled = False
        Me.RightSplitter.Location = New System.Drawing.Point(336, 65)
        Me.RightSplitter.Name = CStr(LookupResource(25988))
        Me.RightSplitter.Size = New System.Drawing.Size(679, 3)
        Me.RightSplitter.TabIndex = 100
        Me.RightSplitter.TabStop = False
        '
        'FilterPanel
        '
        Me.FilterPanel.Controls.Add(Me.SubtitleLabel)
        Me.FilterPanel.Controls.Add(Me.TitleLabel)
        Me.FilterPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FilterPanel.Location = New System.Drawing.Point(336, 659)
        Me.FilterPanel.Name = CStr(LookupResource(26242))
        Me.FilterPanel.Size = New System.Drawing.Size(679, 34)
        Me.FilterPanel.TabIndex = 101
        '
        'SubtitleLabel
        '
        Me.SubtitleLabel.BackColor = System.Drawing.Color.Transparent
        Me.SubtitleLabel.Location = New System.Drawing.Point(54, 7)
        Me.SubtitleLabel.Name = CStr(LookupResource(8042))
        Me.SubtitleLabel.Size = New System.Drawing.Size(50, 25)
        Me.SubtitleLabel.TabIndex = 11
        Me.SubtitleLabel.Text = CStr(LookupResource(4322))
        Me.SubtitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TitleLabel
        '
        Me.TitleLabel.BackColor = System.Drawing.Color.Transparent
        Me.TitleLabel.Location = New System.Drawing.Point(3, 6)
        Me.TitleLabel.Name = CStr(LookupResource(5364))
        Me.TitleLabel.Size = New System.Drawing.Size(64, 25)
        Me.TitleLabel.TabIndex = 10
        Me.TitleLabel.Text = CStr(LookupResource(10558))
        Me.TitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ContentPanel
        '
        Me.ContentPanel.Controls.Add(Me.ProgressBar1)
        Me.ContentPanel.Controls.Add(Me.ResultGrid)
        Me.ContentPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContentPanel.Location = New System.Drawing.Point(336, 68)
        Me.ContentPanel.Name = CStr(LookupResource(16308))
        Me.ContentPanel.Size = New System.Drawing.Size(679, 591)
        Me.ContentPanel.TabIndex = 102
        '
        'ResultGrid
        '
        Me.ResultGrid.AllowUserToAddRows = False
        Me.ResultGrid.AllowUserToDeleteRows = False
        Me.ResultGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ResultGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.ResultGrid.BackgroundColor = System.Drawing.Color.White
        Me.ResultGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ResultGrid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.ResultGrid.ColumnHeadersHeight = 25
        Me.ResultGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.ResultGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ResultGrid.GridColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ResultGrid.Location = New System.Drawing.Point(0, 0)
        Me.ResultGrid.MultiSelect = False
        Me.ResultGrid.Name = CStr(LookupResource(25378))
        Me.ResultGrid.ReadOnly = True
        Me.ResultGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.ResultGrid.RowTemplate.Height = 23
        Me.ResultGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ResultGrid.Size = New System.Drawing.Size(679, 591)
        Me.ResultGrid.TabIndex = 4
        '
        'ProgressBar1
        '
        Me.ProgressBar1.BackgroundImage = CType(resources.GetObject(CStr(LookupResource(26010))), System.Drawing.Image)
        Me.ProgressBar1.Location = New System.Drawing.Point(170, 150)
        Me.ProgressBar1.Name = CStr(LookupResource(26068))
        SetLongValue(Me.ProgressBar1, 0L)
        SetTextValue(Me.ProgressBar1, LookupResource(26094))
        SetAlternateTextValue(Me.ProgressBar1, Nothing)
        Me.ProgressBar1.Size = New System.Drawing.Size(380, 120)
        Me.ProgressBar1.TabIndex = 5
        Me.ProgressBar1.Visible = False
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1015, 693)
        Me.Controls.Add(Me.ContentPanel)
        Me.Controls.Add(Me.FilterPanel)
        Me.Controls.Add(Me.RightSplitter)
        Me.Controls.Add(Me.ToolbarPanel)
        Me.Controls.Add(Me.LeftSplitter)
        Me.Controls.Add(Me.StatusPanel)
        Me.Name = CStr(LookupResource(59960))
        Me.Text = CStr(LookupResource(59960))
        Me.ToolbarPanel.ResumeLayout(False)
        Me.ToolbarPanel.PerformLayout()
        Me.StatusPanel.ResumeLayout(False)
        Me.StatusPanel.PerformLayout()
        Me.FooterPanel.ResumeLayout(False)
        Me.FooterPanel.PerformLayout()
        Me.MainContextMenu.ResumeLayout(False)
        Me.FilterPanel.ResumeLayout(False)
        Me.ContentPanel.ResumeLayout(False)
        CType(Me.ResultGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        AddHandler Me.Load, AddressOf HandleFormLoad
        AddHandler Me.FormClosing, AddressOf HandleFormClosing
        AddHandler Me.FirstButton.Click, AddressOf OnSessionStarted
        AddHandler Me.ExportButton.Click, AddressOf RunExport
        AddHandler Me.ContactLinkLabel.LinkClicked, AddressOf ToggleItemSelection
        AddHandler Me.FileListView.MouseUp, AddressOf HandleGridMouseUp
        AddHandler Me.PathTextBox.KeyPress, AddressOf OnKeyPressFilter
        AddHandler Me.BackgroundWorker1.DoWork, AddressOf LoadRowItems
        AddHandler Me.BackgroundWorker1.RunWorkerCompleted, AddressOf PopulateResultsList
        AddHandler Me.BackgroundWorker2.DoWork, AddressOf SearchRowItems
        AddHandler Me.BackgroundWorker2.RunWorkerCompleted, AddressOf OnWorkerCompleted
        AddHandler Me.SaveWorker.DoWork, AddressOf StartBackgroundWork
        AddHandler Me.SaveWorker.RunWorkerCompleted, AddressOf FinishBackgroundWork
        AddHandler Me.CutMenuItem.Click, AddressOf RunFirstCommand
        AddHandler Me.CopyMenuItem.Click, AddressOf RunSecondCommand
        AddHandler Me.PasteMenuItem.Click, AddressOf RunThirdCommand
        AddHandler Me.SelectAllMenuItem.Click, AddressOf RunFourthCommand
        AddHandler Me.DeleteMenuItem.Click, AddressOf RunFifthCommand

    End Sub
    Friend WithEvents SelectAllMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolbarPanel As System.Windows.Forms.Panel
    Friend WithEvents ExportButton As System.Windows.Forms.Button
    Friend WithEvents HintLabel As System.Windows.Forms.Label
    Friend WithEvents InfoLabel As System.Windows.Forms.Label
    Friend WithEvents FirstButton As System.Windows.Forms.Button
    Friend WithEvents EndDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents StartDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents LeftSplitter As System.Windows.Forms.Splitter
    Friend WithEvents MenuSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PasteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents SaveWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents StatusPanel As System.Windows.Forms.Panel
    Friend WithEvents FileListView As System.Windows.Forms.ListView
    Friend WithEvents NameColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents SizeColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents TypeColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents DateColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents PathColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents FooterPanel As System.Windows.Forms.Panel
    Friend WithEvents ContactLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents HelpLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents SiteLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents PathTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MainContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CutMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RightSplitter As System.Windows.Forms.Splitter
    Friend WithEvents FilterPanel As System.Windows.Forms.Panel
    Friend WithEvents SubtitleLabel As System.Windows.Forms.Label
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents ContentPanel As System.Windows.Forms.Panel
    Friend WithEvents ResultGrid As System.Windows.Forms.DataGridView
    Friend WithEvents ProgressBar1 As Utilities2.ProgressIndicator
End Class
End Namespace
