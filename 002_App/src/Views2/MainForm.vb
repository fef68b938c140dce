Namespace Views2
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
    Partial Friend Class MainForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Released in Dispose only when it is not Nothing.
        ''' </summary>
        Private _pendingResource As Object
        Friend WithEvents Label1 As System.Windows.Forms.Label
        ''' <summary>
        ''' Panel2 is added to the form last, so it docks first and takes the full 480-pixel height
        ''' on the left. The toolbar, footer and detail panel then share only the width that
        ''' remains.
        ''' </summary>
        Friend WithEvents Panel2 As System.Windows.Forms.Panel
        Friend WithEvents Button1 As System.Windows.Forms.Button
        Friend WithEvents Button6 As System.Windows.Forms.Button
        Friend WithEvents Button7 As System.Windows.Forms.Button
        ''' <summary>
        ''' CaptionBox, SearchBox and ScaleBox share one _editContextMenu instance, so its five menu
        ''' handlers run for whichever of the three boxes opened the menu.
        ''' </summary>
        Friend WithEvents CaptionBox As System.Windows.Forms.TextBox
        Friend WithEvents Label4 As System.Windows.Forms.Label
        ''' <summary>
        ''' SearchBox is docked to the top of Panel2, above ItemList. Its KeyPress events go to
        ''' HandleEnterKeyPress.
        ''' </summary>
        Friend WithEvents SearchBox As System.Windows.Forms.TextBox
        ''' <summary>
        ''' _editContextMenu is created with _pendingResource as its container, so it is disposed
        ''' when Dispose releases that container.
        ''' </summary>
        Friend WithEvents _editContextMenu As System.Windows.Forms.ContextMenuStrip
        Friend WithEvents 剪切ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents _copyMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents _pasteMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents _selectAllMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents _deleteEditMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents DescriptionCombo As System.Windows.Forms.ComboBox
        Friend WithEvents CountLabel As System.Windows.Forms.Label
        Friend WithEvents _keywordLabel As System.Windows.Forms.Label
        Friend WithEvents _pauseButton As System.Windows.Forms.Button
        Friend WithEvents _browseButton As System.Windows.Forms.Button
        Friend WithEvents _exportButton As System.Windows.Forms.Button
        Friend WithEvents _openButton As System.Windows.Forms.Button
        Friend WithEvents _elapsedLabel As System.Windows.Forms.Label
        Friend WithEvents _detailPanel As System.Windows.Forms.Panel
        ''' <summary>
        ''' Each of the four workers has its DoWork and RunWorkerCompleted handlers attached at the
        ''' end of InitializeComponent. No worker is passed to _pendingResource, so that container
        ''' does not dispose them.
        ''' </summary>
        Friend WithEvents DetailWorker As System.ComponentModel.BackgroundWorker
        Friend WithEvents _deleteMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents RowSourceWorker As System.ComponentModel.BackgroundWorker
        Friend WithEvents FooterWorker As System.ComponentModel.BackgroundWorker
        Friend WithEvents _resultsContextMenu As System.Windows.Forms.ContextMenuStrip
        Friend WithEvents SummaryWorker As System.ComponentModel.BackgroundWorker
        Friend WithEvents _toolTip As System.Windows.Forms.ToolTip
        Friend WithEvents _toolbarPanel As System.Windows.Forms.Panel
        ''' <summary>
        ''' ItemList allows one full-row selection at a time. HideSelection False keeps the selected
        ''' row highlighted after focus moves to another control. Its context menu holds one delete
        ''' item, which is wired to ConfirmSelection.
        ''' </summary>
        Friend WithEvents ItemList As System.Windows.Forms.ListView
        Friend WithEvents _pathColumn As System.Windows.Forms.ColumnHeader
        Friend WithEvents ScaleBox As System.Windows.Forms.TextBox
        Friend WithEvents _footerPanel As System.Windows.Forms.Panel
        ''' <summary>
        ''' LoadingHost starts hidden. It is added to _detailPanel before RecordGrid, so it sits in
        ''' front of the grid whenever it is made visible.
        ''' </summary>
        Friend WithEvents LoadingHost As Utilities2.ProgressIndicator
        ''' <summary>
        ''' RecordGrid is read-only and lets the user select one full row but not add or delete
        ''' rows. AllowDrop lets HandleDragEnter and HandleFileDrop receive dropped items.
        ''' </summary>
        Friend WithEvents RecordGrid As System.Windows.Forms.DataGridView
        Private _cachedValue As Object
        Private _hasPendingRows As Boolean
        Private _defaultValue As Object = ""
        Private _bytesScanned As Long

        ''' <summary>
        ''' The WithEvents control fields stay Nothing until InitializeComponent has run, so nothing
        ''' may touch them before that call.
        ''' </summary>
        Public Sub New()

            ' 此调用是设计器所必需的。
            InitializeComponent()

        End Sub

        ''' <summary>
        ''' The debugger treats this method as non-user code, so with Just My Code enabled it steps
        ''' over Dispose instead of into it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            ' Finally makes sure the base form still releases its controls and handle even if
            ' disposing the pending resource throws.
            Try
                ' When disposing is False the call comes from the finalizer, so the managed
                ' pending resource is left alone and only the base cleanup runs.
                If disposing AndAlso _pendingResource IsNot Nothing Then
                    ' Because the field is typed Object, this Dispose call is bound at run time,
                    ' so the field must hold Nothing or an object that has a Dispose member, or
                    ' this line throws.
                    _pendingResource.Dispose()
                End If
            Finally
                MyBase.Dispose(disposing)
            End Try
        End Sub

        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Me._pendingResource = New System.ComponentModel.Container()
            Me.Panel2 = New System.Windows.Forms.Panel()
            Me.SearchBox = New System.Windows.Forms.TextBox()
            Me.ItemList = New System.Windows.Forms.ListView()
            Me._pathColumn = New System.Windows.Forms.ColumnHeader()
            Me._resultsContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._pendingResource)
            Me._deleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me._editContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._pendingResource)
            Me.剪切ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
            Me._copyMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me._pasteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
            Me._selectAllMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me._deleteEditMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me._toolbarPanel = New System.Windows.Forms.Panel()
            Me.Label4 = New System.Windows.Forms.Label()
            Me.CaptionBox = New System.Windows.Forms.TextBox()
            Me._keywordLabel = New System.Windows.Forms.Label()
            Me.DescriptionCombo = New System.Windows.Forms.ComboBox()
            Me._elapsedLabel = New System.Windows.Forms.Label()
            Me.ScaleBox = New System.Windows.Forms.TextBox()
            Me.Button1 = New System.Windows.Forms.Button()
            Me.Button6 = New System.Windows.Forms.Button()
            Me.Button7 = New System.Windows.Forms.Button()
            Me._pauseButton = New System.Windows.Forms.Button()
            Me._openButton = New System.Windows.Forms.Button()
            Me._browseButton = New System.Windows.Forms.Button()
            Me._exportButton = New System.Windows.Forms.Button()
            Me._detailPanel = New System.Windows.Forms.Panel()
            Me.RecordGrid = New System.Windows.Forms.DataGridView()
            Me.LoadingHost = New Utilities2.ProgressIndicator()
            Me._footerPanel = New System.Windows.Forms.Panel()
            Me.Label1 = New System.Windows.Forms.Label()
            Me.CountLabel = New System.Windows.Forms.Label()
            Me._toolTip = New System.Windows.Forms.ToolTip(Me._pendingResource)
            Me.RowSourceWorker = New System.ComponentModel.BackgroundWorker()
            Me.DetailWorker = New System.ComponentModel.BackgroundWorker()
            Me.SummaryWorker = New System.ComponentModel.BackgroundWorker()
            Me.FooterWorker = New System.ComponentModel.BackgroundWorker()
            CType(Me.RecordGrid, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.Panel2.SuspendLayout()
            Me._toolbarPanel.SuspendLayout()
            Me._detailPanel.SuspendLayout()
            Me._footerPanel.SuspendLayout()
            Me.SuspendLayout()
            '
            '_editContextMenu
            '
            Me._editContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.剪切ToolStripMenuItem1, Me._copyMenuItem, Me._pasteMenuItem, Me.ToolStripSeparator1, Me._selectAllMenuItem, Me._deleteEditMenuItem})
            Me.剪切ToolStripMenuItem1.Text = "剪切ToolStripMenuItem1"
            Me._copyMenuItem.Text = "_copyMenuItem"
            Me._pasteMenuItem.Text = "_pasteMenuItem"
            Me._selectAllMenuItem.Text = "_selectAllMenuItem"
            Me._deleteEditMenuItem.Text = "_deleteEditMenuItem"
            '
            '_resultsContextMenu
            '
            Me._resultsContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._deleteMenuItem})
            Me._deleteMenuItem.Text = "_deleteMenuItem"
            '
            'SearchBox
            '
            Me.SearchBox.ContextMenuStrip = Me._editContextMenu
            Me.SearchBox.Dock = System.Windows.Forms.DockStyle.Top
            Me.SearchBox.Name = "SearchBox"
            Me.SearchBox.TabIndex = 0
            '
            'ItemList
            '
            Me.ItemList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._pathColumn})
            Me.ItemList.ContextMenuStrip = Me._resultsContextMenu
            Me.ItemList.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ItemList.FullRowSelect = True
            Me.ItemList.HideSelection = False
            Me.ItemList.MultiSelect = False
            Me.ItemList.Name = "ItemList"
            Me.ItemList.TabIndex = 1
            Me.ItemList.View = System.Windows.Forms.View.Details
            Me._pathColumn.Width = 160
            '
            'Panel2
            '
            Me.Panel2.Controls.Add(Me.ItemList)
            Me.Panel2.Controls.Add(Me.SearchBox)
            Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
            Me.Panel2.Name = "Panel2"
            Me.Panel2.Size = New System.Drawing.Size(170, 480)
            '
            '_toolbarPanel
            '
            Me.Label4.Location = New System.Drawing.Point(6, 10)
            Me.Label4.Size = New System.Drawing.Size(60, 21)
            Me.Label4.Text = "Label4"
            Me.CaptionBox.ContextMenuStrip = Me._editContextMenu
            Me.CaptionBox.Location = New System.Drawing.Point(70, 8)
            Me.CaptionBox.Name = "CaptionBox"
            Me.CaptionBox.Size = New System.Drawing.Size(150, 21)
            Me._keywordLabel.Location = New System.Drawing.Point(230, 10)
            Me._keywordLabel.Size = New System.Drawing.Size(60, 21)
            Me._keywordLabel.Text = "_keywordLabel"
            Me.DescriptionCombo.Location = New System.Drawing.Point(294, 8)
            Me.DescriptionCombo.Name = "DescriptionCombo"
            Me.DescriptionCombo.Size = New System.Drawing.Size(150, 20)
            Me._elapsedLabel.Location = New System.Drawing.Point(454, 10)
            Me._elapsedLabel.Size = New System.Drawing.Size(60, 21)
            Me._elapsedLabel.Text = "_elapsedLabel"
            Me.ScaleBox.ContextMenuStrip = Me._editContextMenu
            Me.ScaleBox.Location = New System.Drawing.Point(518, 8)
            Me.ScaleBox.Name = "ScaleBox"
            Me.ScaleBox.Size = New System.Drawing.Size(80, 21)
            Me.Button1.Location = New System.Drawing.Point(6, 40)
            Me.Button1.Name = "Button1"
            Me.Button1.Text = "Button1"
            Me.Button6.Location = New System.Drawing.Point(86, 40)
            Me.Button6.Name = "Button6"
            Me.Button6.Text = "Button6"
            Me.Button7.Location = New System.Drawing.Point(166, 40)
            Me.Button7.Name = "Button7"
            Me.Button7.Text = "Button7"
            Me._pauseButton.Location = New System.Drawing.Point(246, 40)
            Me._pauseButton.Name = "_pauseButton"
            Me._pauseButton.Text = "_pauseButton"
            Me._openButton.Location = New System.Drawing.Point(326, 40)
            Me._openButton.Name = "_openButton"
            Me._openButton.Text = "_openButton"
            Me._browseButton.Location = New System.Drawing.Point(406, 40)
            Me._browseButton.Name = "_browseButton"
            Me._browseButton.Text = "_browseButton"
            Me._exportButton.Location = New System.Drawing.Point(486, 40)
            Me._exportButton.Name = "_exportButton"
            Me._exportButton.Text = "_exportButton"
            Me._toolbarPanel.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label4, Me.CaptionBox, Me._keywordLabel, Me.DescriptionCombo, Me._elapsedLabel, Me.ScaleBox, Me.Button1, Me.Button6, Me.Button7, Me._pauseButton, Me._openButton, Me._browseButton, Me._exportButton})
            Me._toolbarPanel.Dock = System.Windows.Forms.DockStyle.Top
            Me._toolbarPanel.Name = "_toolbarPanel"
            Me._toolbarPanel.Size = New System.Drawing.Size(630, 72)
            '
            'RecordGrid
            '
            Me.RecordGrid.AllowDrop = True
            Me.RecordGrid.AllowUserToAddRows = False
            Me.RecordGrid.AllowUserToDeleteRows = False
            Me.RecordGrid.Dock = System.Windows.Forms.DockStyle.Fill
            Me.RecordGrid.MultiSelect = False
            Me.RecordGrid.Name = "RecordGrid"
            Me.RecordGrid.ReadOnly = True
            Me.RecordGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
            '
            'LoadingHost
            '
            Me.LoadingHost.Name = "LoadingHost"
            Me.LoadingHost.Size = New System.Drawing.Size(300, 100)
            Me.LoadingHost.Visible = False
            '
            '_detailPanel
            '
            Me._detailPanel.Controls.Add(Me.LoadingHost)
            Me._detailPanel.Controls.Add(Me.RecordGrid)
            Me._detailPanel.Dock = System.Windows.Forms.DockStyle.Fill
            Me._detailPanel.Name = "_detailPanel"
            '
            '_footerPanel
            '
            Me.Label1.Location = New System.Drawing.Point(6, 6)
            Me.Label1.Size = New System.Drawing.Size(60, 21)
            Me.Label1.Text = "Label1"
            Me.CountLabel.Location = New System.Drawing.Point(70, 6)
            Me.CountLabel.Name = "CountLabel"
            Me.CountLabel.Size = New System.Drawing.Size(80, 21)
            Me._footerPanel.Controls.Add(Me.Label1)
            Me._footerPanel.Controls.Add(Me.CountLabel)
            Me._footerPanel.Dock = System.Windows.Forms.DockStyle.Bottom
            Me._footerPanel.Name = "_footerPanel"
            Me._footerPanel.Size = New System.Drawing.Size(630, 30)
            '
            'MainForm
            '
            Me.ClientSize = New System.Drawing.Size(800, 480)
            Me.Controls.Add(Me._detailPanel)
            Me.Controls.Add(Me._footerPanel)
            Me.Controls.Add(Me._toolbarPanel)
            Me.Controls.Add(Me.Panel2)
            Me.Name = "MainForm"
            Me.Text = "MainForm"
            CType(Me.RecordGrid, System.ComponentModel.ISupportInitialize).EndInit()
            Me.Panel2.ResumeLayout(False)
            Me.Panel2.PerformLayout()
            Me._toolbarPanel.ResumeLayout(False)
            Me._toolbarPanel.PerformLayout()
            Me._detailPanel.ResumeLayout(False)
            Me._footerPanel.ResumeLayout(False)
            Me.ResumeLayout(False)
            AddHandler Me.SearchBox.KeyPress, AddressOf Me.HandleEnterKeyPress
            AddHandler Me.ItemList.MouseClick, AddressOf Me.HandleMouseClick
            AddHandler Me._deleteMenuItem.Click, AddressOf Me.ConfirmSelection
            AddHandler Me.RecordGrid.MouseClick, AddressOf Me.ReadSelectedRow
            AddHandler Me.RecordGrid.DragEnter, AddressOf Me.HandleDragEnter
            AddHandler Me.RecordGrid.DragDrop, AddressOf Me.HandleFileDrop
            AddHandler Me.Button1.Click, AddressOf Me.ApplySelectedRecord
            AddHandler Me.Button6.Click, AddressOf Me.SaveRecord
            AddHandler Me.Button7.Click, AddressOf Me.ShowEditDialog
            AddHandler Me._pauseButton.Click, AddressOf Me.HandleRefreshClick
            AddHandler Me._openButton.Click, AddressOf Me.SaveRecord2
            AddHandler Me._browseButton.Click, AddressOf Me.BrowseFile
            AddHandler Me._exportButton.Click, AddressOf Me.VerifySettings
            AddHandler Me.剪切ToolStripMenuItem1.Click, AddressOf Me.HandleMenuAction1
            AddHandler Me._copyMenuItem.Click, AddressOf Me.HandleMenuAction2
            AddHandler Me._pasteMenuItem.Click, AddressOf Me.HandleMenuAction3
            AddHandler Me._selectAllMenuItem.Click, AddressOf Me.HandleMenuAction4
            AddHandler Me._deleteEditMenuItem.Click, AddressOf Me.HandleMenuAction5
            AddHandler Me.RowSourceWorker.DoWork, AddressOf Me.FillAllRows
            AddHandler Me.RowSourceWorker.RunWorkerCompleted, AddressOf Me.FillListViewFromRows
            AddHandler Me.DetailWorker.DoWork, AddressOf Me.FillMatchingRows
            AddHandler Me.DetailWorker.RunWorkerCompleted, AddressOf Me.AppendListViewItems
            AddHandler Me.SummaryWorker.DoWork, AddressOf Me.RunBackgroundQuery
            AddHandler Me.SummaryWorker.RunWorkerCompleted, AddressOf Me.ClearBusyState
            AddHandler Me.FooterWorker.DoWork, AddressOf Me.StartAsyncLoad
            AddHandler Me.FooterWorker.RunWorkerCompleted, AddressOf Me.ShowIdleStatus
        End Sub

    End Class
End Namespace
