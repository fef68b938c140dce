Namespace App.Forms8
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
    Partial Friend Class MainForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Disposing this container in Dispose releases every component that was added to it,
        ''' together with the form.
        ''' </summary>
        Private _pendingState As System.ComponentModel.IContainer
        Friend WithEvents _contextMenuStrip As System.Windows.Forms.ContextMenuStrip
        Friend WithEvents _cutMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents 复制ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents _pasteMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents _menuSeparator As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents _selectAllMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents 删除ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents _searchWorker As System.ComponentModel.BackgroundWorker
        Friend WithEvents _topPanel As System.Windows.Forms.Panel
        Friend WithEvents ListView1 As System.Windows.Forms.ListView
        Friend WithEvents _nameColumn As System.Windows.Forms.ColumnHeader
        Friend WithEvents _detailColumn As System.Windows.Forms.ColumnHeader
        Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
        Friend WithEvents _leftSplitter As System.Windows.Forms.Splitter
        Friend WithEvents _middlePanel As System.Windows.Forms.Panel
        Friend WithEvents Button4 As System.Windows.Forms.Button
        Friend WithEvents Label9 As System.Windows.Forms.Label
        Friend WithEvents Label8 As System.Windows.Forms.Label
        Friend WithEvents Label6 As System.Windows.Forms.Label
        Friend WithEvents _exportButton As System.Windows.Forms.Button
        Friend WithEvents _toDatePicker As System.Windows.Forms.DateTimePicker
        Friend WithEvents _fromDatePicker As System.Windows.Forms.DateTimePicker
        Friend WithEvents Button2 As System.Windows.Forms.Button
        Friend WithEvents _runButton As System.Windows.Forms.Button
        Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
        Friend WithEvents _pathLabel As System.Windows.Forms.Label
        Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
        Friend WithEvents Label3 As System.Windows.Forms.Label
        Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
        Friend WithEvents _categoryLabel As System.Windows.Forms.Label
        Friend WithEvents _startLabel As System.Windows.Forms.Label
        Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
        Friend WithEvents Panel5 As System.Windows.Forms.Panel
        Friend WithEvents _titleLabel As System.Windows.Forms.Label
        Friend WithEvents Label4 As System.Windows.Forms.Label
        Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
        Friend WithEvents Panel3 As System.Windows.Forms.Panel
        Friend WithEvents _progressBar As Utilities2.ProgressIndicator
        Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
        Private _isBusy As Boolean
        Private _extraState As Object

        ''' <summary>
        ''' The WithEvents fields stay Nothing until InitializeComponent assigns them, so it must
        ''' run before any control is touched.
        ''' </summary>
        Public Sub New()
            InitializeComponent()
        End Sub

        Private Sub InitializeComponent()
            Me._pendingState = New System.ComponentModel.Container()
            Me._contextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me._pendingState)
            Me._cutMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me.复制ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
            Me._pasteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me._menuSeparator = New System.Windows.Forms.ToolStripSeparator()
            Me._selectAllMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me.删除ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
            Me._searchWorker = New System.ComponentModel.BackgroundWorker()
            Me._topPanel = New System.Windows.Forms.Panel()
            Me.ListView1 = New System.Windows.Forms.ListView()
            Me._nameColumn = New System.Windows.Forms.ColumnHeader()
            Me._detailColumn = New System.Windows.Forms.ColumnHeader()
            Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
            Me._leftSplitter = New System.Windows.Forms.Splitter()
            Me._middlePanel = New System.Windows.Forms.Panel()
            Me.Button4 = New System.Windows.Forms.Button()
            Me.Label9 = New System.Windows.Forms.Label()
            Me.Label8 = New System.Windows.Forms.Label()
            Me.Label6 = New System.Windows.Forms.Label()
            Me._exportButton = New System.Windows.Forms.Button()
            Me._toDatePicker = New System.Windows.Forms.DateTimePicker()
            Me._fromDatePicker = New System.Windows.Forms.DateTimePicker()
            Me.Button2 = New System.Windows.Forms.Button()
            Me._runButton = New System.Windows.Forms.Button()
            Me.TextBox2 = New System.Windows.Forms.TextBox()
            Me._pathLabel = New System.Windows.Forms.Label()
            Me.TextBox1 = New System.Windows.Forms.TextBox()
            Me.Label3 = New System.Windows.Forms.Label()
            Me.ComboBox1 = New System.Windows.Forms.ComboBox()
            Me._categoryLabel = New System.Windows.Forms.Label()
            Me._startLabel = New System.Windows.Forms.Label()
            Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
            Me.Panel5 = New System.Windows.Forms.Panel()
            Me._titleLabel = New System.Windows.Forms.Label()
            Me.Label4 = New System.Windows.Forms.Label()
            Me.Splitter2 = New System.Windows.Forms.Splitter()
            Me.Panel3 = New System.Windows.Forms.Panel()
            Me._progressBar = New Utilities2.ProgressIndicator()
            Me.DataGridView1 = New System.Windows.Forms.DataGridView()
            CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            Me._contextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._cutMenuItem, Me.复制ToolStripMenuItem1, Me._pasteMenuItem, Me._menuSeparator, Me._selectAllMenuItem, Me.删除ToolStripMenuItem1})
            Me._cutMenuItem.Text = CStr(GetResourceObject(23426))
            Me.复制ToolStripMenuItem1.Text = CStr(GetResourceObject(8580))
            Me._pasteMenuItem.Text = CStr(GetResourceObject(8532))
            Me._selectAllMenuItem.Text = CStr(GetResourceObject(23608))
            Me.删除ToolStripMenuItem1.Text = CStr(GetResourceObject(11082))
            Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._nameColumn, Me._detailColumn})
            Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ListView1.FullRowSelect = True
            Me.ListView1.View = System.Windows.Forms.View.Details
            Me._topPanel.Controls.Add(Me.ListView1)
            Me._topPanel.Dock = System.Windows.Forms.DockStyle.Left
            Me._topPanel.Size = New System.Drawing.Size(170, 569)
            Me._leftSplitter.Dock = System.Windows.Forms.DockStyle.Left
            Me._categoryLabel.Location = New System.Drawing.Point(14, 14)
            Me.ComboBox1.Location = New System.Drawing.Point(85, 12)
            Me.ComboBox1.Size = New System.Drawing.Size(120, 20)
            Me._startLabel.Location = New System.Drawing.Point(211, 14)
            Me.TextBox1.Location = New System.Drawing.Point(282, 12)
            Me.TextBox1.Size = New System.Drawing.Size(120, 21)
            Me._pathLabel.Location = New System.Drawing.Point(408, 14)
            Me.TextBox2.Location = New System.Drawing.Point(479, 12)
            Me.TextBox2.Size = New System.Drawing.Size(120, 21)
            Me.Label3.Location = New System.Drawing.Point(14, 46)
            Me.DateTimePicker1.Location = New System.Drawing.Point(85, 44)
            Me.DateTimePicker1.Size = New System.Drawing.Size(120, 21)
            Me.Label6.Location = New System.Drawing.Point(211, 46)
            Me._fromDatePicker.Location = New System.Drawing.Point(282, 44)
            Me._fromDatePicker.Size = New System.Drawing.Size(120, 21)
            Me.Label8.Location = New System.Drawing.Point(408, 46)
            Me._toDatePicker.Location = New System.Drawing.Point(479, 44)
            Me._toDatePicker.Size = New System.Drawing.Size(120, 21)
            Me.Label9.Location = New System.Drawing.Point(14, 78)
            For Each l As System.Windows.Forms.Label In New System.Windows.Forms.Label() {Me._categoryLabel, Me._startLabel, Me._pathLabel, Me.Label3, Me.Label6, Me.Label8, Me.Label9}
                l.Size = New System.Drawing.Size(65, 15)
            Next
            Me._categoryLabel.Text = CStr(GetResourceObject(70268))
            Me._startLabel.Text = CStr(GetResourceObject(70246))
            Me._pathLabel.Text = CStr(GetResourceObject(70224))
            Me.TextBox1.ContextMenuStrip = Me._contextMenuStrip
            Me.TextBox2.ContextMenuStrip = Me._contextMenuStrip
            Me._runButton.Location = New System.Drawing.Point(610, 12)
            Me.Button2.Location = New System.Drawing.Point(672, 12)
            Me.Button4.Location = New System.Drawing.Point(734, 12)
            Me._exportButton.Location = New System.Drawing.Point(796, 12)
            For Each b As System.Windows.Forms.Button In New System.Windows.Forms.Button() {Me._runButton, Me.Button2, Me.Button4, Me._exportButton}
                b.Size = New System.Drawing.Size(56, 52)
            Next
            Me._runButton.Text = CStr(GetResourceObject(70096))
            Me.Button2.Text = CStr(GetResourceObject(70334))
            Me.Button4.Text = CStr(GetResourceObject(26188))
            Me._exportButton.Text = CStr(GetResourceObject(26216))
            Me._runButton.Name = "_runButton"
            Me.Button2.Name = "Button2"
            Me.Button4.Name = "Button4"
            Me._exportButton.Name = "_exportButton"
            Me.ComboBox1.Name = "ComboBox1"
            Me.TextBox1.Name = "TextBox1"
            Me.TextBox2.Name = "TextBox2"
            Me.DataGridView1.Name = "DataGridView1"
            Me._middlePanel.Controls.AddRange(New System.Windows.Forms.Control() {Me._categoryLabel, Me.ComboBox1, Me._startLabel, Me.TextBox1, Me._pathLabel, Me.TextBox2, Me.Label3, Me.DateTimePicker1, Me.Label6, Me._fromDatePicker, Me.Label8, Me._toDatePicker, Me.Label9, Me._runButton, Me.Button2, Me.Button4, Me._exportButton})
            Me._middlePanel.Dock = System.Windows.Forms.DockStyle.Top
            Me._middlePanel.Size = New System.Drawing.Size(860, 100)
            Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Top
            Me._titleLabel.Location = New System.Drawing.Point(6, 6)
            Me._titleLabel.Size = New System.Drawing.Size(60, 25)
            Me.Label4.Location = New System.Drawing.Point(70, 6)
            Me.Label4.Size = New System.Drawing.Size(60, 25)
            Me.Panel5.Controls.Add(Me.Label4)
            Me.Panel5.Controls.Add(Me._titleLabel)
            Me.Panel5.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.Panel5.Size = New System.Drawing.Size(860, 35)
            Me.DataGridView1.AllowUserToAddRows = False
            Me.DataGridView1.AllowUserToDeleteRows = False
            Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
            Me.DataGridView1.ReadOnly = True
            Me._progressBar.Size = New System.Drawing.Size(380, 120)
            Me._progressBar.Location = New System.Drawing.Point(240, 140)
            Me._progressBar.Visible = False
            Me.Panel3.Controls.Add(Me._progressBar)
            Me.Panel3.Controls.Add(Me.DataGridView1)
            Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ClientSize = New System.Drawing.Size(1030, 569)
            Me.Controls.Add(Me.Panel3)
            Me.Controls.Add(Me.Splitter2)
            Me.Controls.Add(Me._middlePanel)
            Me.Controls.Add(Me.Panel5)
            Me.Controls.Add(Me._leftSplitter)
            Me.Controls.Add(Me._topPanel)
            Me.Text = CStr(GetResourceObject(70096))
            CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)
            AddHandler Me.Load, AddressOf OnFormLoad
            AddHandler Me.Load, AddressOf ConfigureAutoComplete
            AddHandler _runButton.Click, AddressOf OnGenerateClicked
            AddHandler Button2.Click, AddressOf OnSaveClicked
            AddHandler Button4.Click, AddressOf OnRefreshClicked
            AddHandler _exportButton.Click, AddressOf OnBrowseClicked
            AddHandler _cutMenuItem.Click, AddressOf OpenReportOne
            AddHandler 复制ToolStripMenuItem1.Click, AddressOf OpenReportTwo
            AddHandler _pasteMenuItem.Click, AddressOf OpenReportThree
            AddHandler _selectAllMenuItem.Click, AddressOf OpenReportFour
            AddHandler 删除ToolStripMenuItem1.Click, AddressOf OpenReportFive
            AddHandler BackgroundWorker1.DoWork, AddressOf LoadRanges
            AddHandler BackgroundWorker1.RunWorkerCompleted, AddressOf OnRangesLoaded
        End Sub

        ''' <summary>
        ''' Runs with disposing True from Close or an explicit Dispose, and with False from the
        ''' finalizer. In the finalizer case other managed objects may already be finalized, so the
        ''' container is left alone.
        ''' </summary>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            Try
                ' The container stays Nothing until it is assigned, so this check avoids a
                ' NullReferenceException on a form that never got one.
                If disposing AndAlso _pendingState IsNot Nothing Then
                    _pendingState.Dispose()
                End If
            Finally
                ' This sits in Finally so the base form still frees its window handle and controls
                ' even if disposing the container throws.
                MyBase.Dispose(disposing)
            End Try
        End Sub

    End Class
End Namespace
