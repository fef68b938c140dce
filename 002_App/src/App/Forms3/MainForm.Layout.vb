Namespace App.Forms3
Partial Class MainForm
    Inherits System.Windows.Forms.Form

        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me._resource = New System.ComponentModel.Container()
            Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
            Me._dataGridView = New System.Windows.Forms.DataGridView()
            Me._fifthPanel = New System.Windows.Forms.Panel()
            Me._fourthLabel = New System.Windows.Forms.Label()
            Me._eleventhLabel = New System.Windows.Forms.Label()
            Me._thirdPanel = New System.Windows.Forms.Panel()
            Me._firstTextBox = New System.Windows.Forms.TextBox()
            Me._secondContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._resource)
            Me._cutMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me._copyMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me._pasteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me._menuSeparator = New System.Windows.Forms.ToolStripSeparator()
            Me._selectAllMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me._deleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me._comboBox = New System.Windows.Forms.ComboBox()
            Me._secondPanel = New System.Windows.Forms.Panel()
            Me._sixthTextBox = New System.Windows.Forms.TextBox()
            Me._eighthTextBox = New System.Windows.Forms.TextBox()
            Me._eighthLabel = New System.Windows.Forms.Label()
            Me._seventhTextBox = New System.Windows.Forms.TextBox()
            Me._secondLabel = New System.Windows.Forms.Label()
            Me._tenthLabel = New System.Windows.Forms.Label()
            Me._seventhLabel = New System.Windows.Forms.Label()
            Me._fifthTextBox = New System.Windows.Forms.TextBox()
            Me._sixthLabel = New System.Windows.Forms.Label()
            Me._fourthTextBox = New System.Windows.Forms.TextBox()
            Me._fifthLabel = New System.Windows.Forms.Label()
            Me._thirdTextBox = New System.Windows.Forms.TextBox()
            Me._thirdLabel = New System.Windows.Forms.Label()
            Me._firstLabel = New System.Windows.Forms.Label()
            Me._seventhButton = New System.Windows.Forms.Button()
            Me._sixthButton = New System.Windows.Forms.Button()
            Me._firstButton = New System.Windows.Forms.Button()
            Me._fourthButton = New System.Windows.Forms.Button()
            Me._secondButton = New System.Windows.Forms.Button()
            Me._thirdButton = New System.Windows.Forms.Button()
            Me._fifthButton = New System.Windows.Forms.Button()
            Me._toolTip = New System.Windows.Forms.ToolTip(Me._resource)
            Me._backgroundWorker1 = New System.ComponentModel.BackgroundWorker()
            Me._secondBackgroundWorker = New System.ComponentModel.BackgroundWorker()
            Me._secondTextBox = New System.Windows.Forms.TextBox()
            Me._thirdBackgroundWorker = New System.ComponentModel.BackgroundWorker()
            Me._backgroundWorker4 = New System.ComponentModel.BackgroundWorker()
            Me._deleteContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me._contextMenu = New System.Windows.Forms.ContextMenuStrip(Me._resource)
            Me._firstColumnHeader = New System.Windows.Forms.ColumnHeader()
            Me._listView = New System.Windows.Forms.ListView()
            Me._firstPanel = New System.Windows.Forms.Panel()
            Me._myProgress1 = New Utilities2.ProgressIndicator()
            CType(Me._dataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
            Me._fifthPanel.SuspendLayout()
            Me._thirdPanel.SuspendLayout()
            Me._secondContextMenu.SuspendLayout()
            Me._secondPanel.SuspendLayout()
            Me._contextMenu.SuspendLayout()
            Me._firstPanel.SuspendLayout()
            Me.SuspendLayout()
            '
            '_dataGridView
            '
            Me._dataGridView.AllowDrop = True
            Me._dataGridView.AllowUserToAddRows = False
            Me._dataGridView.AllowUserToDeleteRows = False
            Me._dataGridView.AllowUserToResizeRows = False
            DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(210, 250, 250)
            Me._dataGridView.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
            Me._dataGridView.BackgroundColor = System.Drawing.Color.White
            Me._dataGridView.BorderStyle = System.Windows.Forms.BorderStyle.None
            Me._dataGridView.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
            Me._dataGridView.ColumnHeadersHeight = 25
            Me._dataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            Me._dataGridView.Dock = System.Windows.Forms.DockStyle.Fill
            Me._dataGridView.GridColor = System.Drawing.SystemColors.GradientActiveCaption
            Me._dataGridView.Location = New System.Drawing.Point(0, 0)
            Me._dataGridView.MultiSelect = False
            Me._dataGridView.Name = CStr(GetResourceObject(25378))
            Me._dataGridView.ReadOnly = True
            Me._dataGridView.RowTemplate.Height = 23
            Me._dataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
            Me._dataGridView.Size = New System.Drawing.Size(865, 421)
            Me._dataGridView.TabIndex = 10
            '
            '_fifthPanel
            '
            Me._fifthPanel.Controls.Add(Me._myProgress1)
            Me._fifthPanel.Controls.Add(Me._dataGridView)
            Me._fifthPanel.Dock = System.Windows.Forms.DockStyle.Fill
            Me._fifthPanel.Location = New System.Drawing.Point(170, 123)
            Me._fifthPanel.Name = CStr(GetResourceObject(26242))
            Me._fifthPanel.Size = New System.Drawing.Size(865, 421)
            Me._fifthPanel.TabIndex = 152
            '
            '_fourthLabel
            '
            Me._fourthLabel.BackColor = System.Drawing.Color.Transparent
            Me._fourthLabel.Location = New System.Drawing.Point(58, 7)
            Me._fourthLabel.Name = CStr(GetResourceObject(8042))
            Me._fourthLabel.Size = New System.Drawing.Size(60, 25)
            Me._fourthLabel.TabIndex = 7
            Me._fourthLabel.Text = CStr(GetResourceObject(4322))
            Me._fourthLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            '_eleventhLabel
            '
            Me._eleventhLabel.BackColor = System.Drawing.Color.Transparent
            Me._eleventhLabel.Location = New System.Drawing.Point(6, 6)
            Me._eleventhLabel.Name = CStr(GetResourceObject(8136))
            Me._eleventhLabel.Size = New System.Drawing.Size(60, 25)
            Me._eleventhLabel.TabIndex = 8
            Me._eleventhLabel.Text = CStr(GetResourceObject(10558))
            Me._eleventhLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            '_thirdPanel
            '
            Me._thirdPanel.BackColor = System.Drawing.Color.FromArgb(249, 252, 252)
            Me._thirdPanel.Controls.Add(Me._fourthLabel)
            Me._thirdPanel.Controls.Add(Me._eleventhLabel)
            Me._thirdPanel.Dock = System.Windows.Forms.DockStyle.Bottom
            Me._thirdPanel.Location = New System.Drawing.Point(170, 544)
            Me._thirdPanel.Name = CStr(GetResourceObject(12608))
            Me._thirdPanel.Size = New System.Drawing.Size(865, 35)
            Me._thirdPanel.TabIndex = 150
            '
            '_firstTextBox
            '
            Me._firstTextBox.ContextMenuStrip = Me._secondContextMenu
            Me._firstTextBox.Location = New System.Drawing.Point(88, 21)
            Me._firstTextBox.Name = CStr(GetResourceObject(8560))
            Me._firstTextBox.ShortcutsEnabled = False
            Me._firstTextBox.Size = New System.Drawing.Size(284, 21)
            Me._firstTextBox.TabIndex = 0
            '
            '_secondContextMenu
            '
            Me._secondContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._cutMenuItem, Me._copyMenuItem, Me._pasteMenuItem, Me._menuSeparator, Me._selectAllMenuItem, Me._deleteMenuItem})
            Me._secondContextMenu.Name = CStr(GetResourceObject(15540))
            Me._secondContextMenu.Size = New System.Drawing.Size(101, 120)
            '
            '_cutMenuItem
            '
            Me._cutMenuItem.Name = CStr(GetResourceObject(23382))
            Me._cutMenuItem.Size = New System.Drawing.Size(100, 22)
            Me._cutMenuItem.Text = CStr(GetResourceObject(23426))
            '
            '_copyMenuItem
            '
            Me._copyMenuItem.Name = CStr(GetResourceObject(23434))
            Me._copyMenuItem.Size = New System.Drawing.Size(100, 22)
            Me._copyMenuItem.Text = CStr(GetResourceObject(8580))
            '
            '_pasteMenuItem
            '
            Me._pasteMenuItem.Name = CStr(GetResourceObject(23478))
            Me._pasteMenuItem.Size = New System.Drawing.Size(100, 22)
            Me._pasteMenuItem.Text = CStr(GetResourceObject(8532))
            '
            '_menuSeparator
            '
            Me._menuSeparator.Name = CStr(GetResourceObject(23522))
            Me._menuSeparator.Size = New System.Drawing.Size(97, 6)
            '
            '_selectAllMenuItem
            '
            Me._selectAllMenuItem.Name = CStr(GetResourceObject(23564))
            Me._selectAllMenuItem.Size = New System.Drawing.Size(100, 22)
            Me._selectAllMenuItem.Text = CStr(GetResourceObject(23608))
            '
            '_deleteMenuItem
            '
            Me._deleteMenuItem.Name = CStr(GetResourceObject(23616))
            Me._deleteMenuItem.Size = New System.Drawing.Size(100, 22)
            Me._deleteMenuItem.Text = CStr(GetResourceObject(11082))
            '
            '_comboBox
            '
            Me._comboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
            Me._comboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
            Me._comboBox.ContextMenuStrip = Me._secondContextMenu
            Me._comboBox.Location = New System.Drawing.Point(88, 56)
            Me._comboBox.Name = CStr(GetResourceObject(25042))
            Me._comboBox.Size = New System.Drawing.Size(149, 20)
            Me._comboBox.TabIndex = 1
            '
            '
            '
            '_secondPanel
            '
            Me._secondPanel.BackColor = System.Drawing.Color.FromArgb(249, 252, 252)
            Me._secondPanel.Controls.Add(Me._firstTextBox)
            Me._secondPanel.Controls.Add(Me._comboBox)
            Me._secondPanel.Controls.Add(Me._sixthTextBox)
            Me._secondPanel.Controls.Add(Me._eighthTextBox)
            Me._secondPanel.Controls.Add(Me._eighthLabel)
            Me._secondPanel.Controls.Add(Me._seventhTextBox)
            Me._secondPanel.Controls.Add(Me._secondLabel)
            Me._secondPanel.Controls.Add(Me._tenthLabel)
            Me._secondPanel.Controls.Add(Me._seventhLabel)
            Me._secondPanel.Controls.Add(Me._fifthTextBox)
            Me._secondPanel.Controls.Add(Me._sixthLabel)
            Me._secondPanel.Controls.Add(Me._fourthTextBox)
            Me._secondPanel.Controls.Add(Me._fifthLabel)
            Me._secondPanel.Controls.Add(Me._thirdTextBox)
            Me._secondPanel.Controls.Add(Me._thirdLabel)
            Me._secondPanel.Controls.Add(Me._firstLabel)
            Me._secondPanel.Controls.Add(Me._seventhButton)
            Me._secondPanel.Controls.Add(Me._sixthButton)
            Me._secondPanel.Controls.Add(Me._firstButton)
            Me._secondPanel.Controls.Add(Me._fourthButton)
            Me._secondPanel.Controls.Add(Me._secondButton)
            Me._secondPanel.Controls.Add(Me._thirdButton)
            Me._secondPanel.Controls.Add(Me._fifthButton)
            Me._secondPanel.Dock = System.Windows.Forms.DockStyle.Top
            Me._secondPanel.Location = New System.Drawing.Point(170, 0)
            Me._secondPanel.Name = CStr(GetResourceObject(16308))
            Me._secondPanel.Size = New System.Drawing.Size(865, 123)
            Me._secondPanel.TabIndex = 149
            '
            '
            '
            '_sixthTextBox
            '
            Me._sixthTextBox.ContextMenuStrip = Me._secondContextMenu
            Me._sixthTextBox.Location = New System.Drawing.Point(290, 56)
            Me._sixthTextBox.Name = CStr(GetResourceObject(24302))
            Me._sixthTextBox.Size = New System.Drawing.Size(82, 21)
            Me._sixthTextBox.TabIndex = 5
            '
            '_eighthTextBox
            '
            Me._eighthTextBox.Location = New System.Drawing.Point(593, 55)
            Me._eighthTextBox.Name = CStr(GetResourceObject(24262))
            Me._eighthTextBox.ShortcutsEnabled = False
            Me._eighthTextBox.Size = New System.Drawing.Size(70, 21)
            Me._eighthTextBox.TabIndex = 7
            '
            '_eighthLabel
            '
            Me._eighthLabel.AutoSize = True
            Me._eighthLabel.BackColor = System.Drawing.Color.Transparent
            Me._eighthLabel.Location = New System.Drawing.Point(536, 59)
            Me._eighthLabel.Name = CStr(GetResourceObject(7900))
            Me._eighthLabel.Size = New System.Drawing.Size(53, 12)
            Me._eighthLabel.TabIndex = 163
            Me._eighthLabel.Text = CStr(GetResourceObject(48478))
            '
            '_seventhTextBox
            '
            Me._seventhTextBox.Location = New System.Drawing.Point(447, 55)
            Me._seventhTextBox.Name = CStr(GetResourceObject(24282))
            Me._seventhTextBox.ShortcutsEnabled = False
            Me._seventhTextBox.Size = New System.Drawing.Size(70, 21)
            Me._seventhTextBox.TabIndex = 6
            '
            '_secondLabel
            '
            Me._secondLabel.AutoSize = True
            Me._secondLabel.BackColor = System.Drawing.Color.Transparent
            Me._secondLabel.Location = New System.Drawing.Point(387, 59)
            Me._secondLabel.Name = CStr(GetResourceObject(5364))
            Me._secondLabel.Size = New System.Drawing.Size(53, 12)
            Me._secondLabel.TabIndex = 162
            Me._secondLabel.Text = CStr(GetResourceObject(48490))
            '
            '_tenthLabel
            '
            Me._tenthLabel.AutoSize = True
            Me._tenthLabel.BackColor = System.Drawing.Color.Transparent
            Me._tenthLabel.Location = New System.Drawing.Point(243, 59)
            Me._tenthLabel.Name = CStr(GetResourceObject(7720))
            Me._tenthLabel.Size = New System.Drawing.Size(41, 12)
            Me._tenthLabel.TabIndex = 159
            Me._tenthLabel.Text = CStr(GetResourceObject(48502))
            '
            '_seventhLabel
            '
            Me._seventhLabel.AutoSize = True
            Me._seventhLabel.BackColor = System.Drawing.Color.Transparent
            Me._seventhLabel.ForeColor = System.Drawing.SystemColors.Highlight
            Me._seventhLabel.Location = New System.Drawing.Point(17, 59)
            Me._seventhLabel.Name = CStr(GetResourceObject(7786))
            Me._seventhLabel.Size = New System.Drawing.Size(53, 12)
            Me._seventhLabel.TabIndex = 158
            Me._seventhLabel.Text = CStr(GetResourceObject(24516))
            '
            '_fifthTextBox
            '
            Me._fifthTextBox.Location = New System.Drawing.Point(734, 21)
            Me._fifthTextBox.Name = CStr(GetResourceObject(24022))
            Me._fifthTextBox.ShortcutsEnabled = False
            Me._fifthTextBox.Size = New System.Drawing.Size(67, 21)
            Me._fifthTextBox.TabIndex = 4
            '
            '_sixthLabel
            '
            Me._sixthLabel.AutoSize = True
            Me._sixthLabel.BackColor = System.Drawing.Color.Transparent
            Me._sixthLabel.Location = New System.Drawing.Point(682, 25)
            Me._sixthLabel.Name = CStr(GetResourceObject(5268))
            Me._sixthLabel.Size = New System.Drawing.Size(29, 12)
            Me._sixthLabel.TabIndex = 157
            Me._sixthLabel.Text = CStr(GetResourceObject(48514))
            '
            '_fourthTextBox
            '
            Me._fourthTextBox.Location = New System.Drawing.Point(593, 21)
            Me._fourthTextBox.Name = CStr(GetResourceObject(24322))
            Me._fourthTextBox.ShortcutsEnabled = False
            Me._fourthTextBox.Size = New System.Drawing.Size(70, 21)
            Me._fourthTextBox.TabIndex = 3
            '
            '_fifthLabel
            '
            Me._fifthLabel.AutoSize = True
            Me._fifthLabel.BackColor = System.Drawing.Color.Transparent
            Me._fifthLabel.ForeColor = System.Drawing.SystemColors.Highlight
            Me._fifthLabel.Location = New System.Drawing.Point(535, 25)
            Me._fifthLabel.Name = CStr(GetResourceObject(8004))
            Me._fifthLabel.Size = New System.Drawing.Size(53, 12)
            Me._fifthLabel.TabIndex = 156
            Me._fifthLabel.Text = CStr(GetResourceObject(48526))
            '
            '_thirdTextBox
            '
            Me._thirdTextBox.Location = New System.Drawing.Point(447, 21)
            Me._thirdTextBox.Name = CStr(GetResourceObject(24342))
            Me._thirdTextBox.ShortcutsEnabled = False
            Me._thirdTextBox.Size = New System.Drawing.Size(70, 21)
            Me._thirdTextBox.TabIndex = 2
            '
            '_thirdLabel
            '
            Me._thirdLabel.AutoSize = True
            Me._thirdLabel.BackColor = System.Drawing.Color.Transparent
            Me._thirdLabel.ForeColor = System.Drawing.SystemColors.Highlight
            Me._thirdLabel.Location = New System.Drawing.Point(389, 25)
            Me._thirdLabel.Name = CStr(GetResourceObject(8058))
            Me._thirdLabel.Size = New System.Drawing.Size(53, 12)
            Me._thirdLabel.TabIndex = 155
            Me._thirdLabel.Text = CStr(GetResourceObject(48538))
            '
            '_firstLabel
            '
            Me._firstLabel.AutoSize = True
            Me._firstLabel.BackColor = System.Drawing.Color.Transparent
            Me._firstLabel.ForeColor = System.Drawing.SystemColors.Highlight
            Me._firstLabel.Location = New System.Drawing.Point(17, 25)
            Me._firstLabel.Name = CStr(GetResourceObject(24422))
            Me._firstLabel.Size = New System.Drawing.Size(65, 12)
            Me._firstLabel.TabIndex = 154
            Me._firstLabel.Text = CStr(GetResourceObject(47764))
            '
            '_seventhButton
            '
            Me._seventhButton.BackColor = System.Drawing.Color.FromArgb(0, 144, 111)
            Me._seventhButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me._seventhButton.ForeColor = System.Drawing.Color.White
            Me._seventhButton.Location = New System.Drawing.Point(737, 87)
            Me._seventhButton.Name = CStr(GetResourceObject(47798))
            Me._seventhButton.Size = New System.Drawing.Size(65, 25)
            Me._seventhButton.TabIndex = 15
            Me._seventhButton.Text = CStr(GetResourceObject(10322))
            Me._seventhButton.UseVisualStyleBackColor = False
            '
            '_sixthButton
            '
            Me._sixthButton.BackColor = System.Drawing.Color.FromArgb(0, 144, 111)
            Me._sixthButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me._sixthButton.ForeColor = System.Drawing.Color.White
            Me._sixthButton.Location = New System.Drawing.Point(666, 87)
            Me._sixthButton.Name = CStr(GetResourceObject(34902))
            Me._sixthButton.Size = New System.Drawing.Size(65, 25)
            Me._sixthButton.TabIndex = 14
            Me._sixthButton.Text = CStr(GetResourceObject(11836))
            Me._sixthButton.UseVisualStyleBackColor = False
            '
            '_firstButton
            '
            Me._firstButton.BackColor = System.Drawing.Color.FromArgb(0, 144, 111)
            Me._firstButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me._firstButton.ForeColor = System.Drawing.Color.White
            Me._firstButton.Location = New System.Drawing.Point(593, 87)
            Me._firstButton.Name = CStr(GetResourceObject(5222))
            Me._firstButton.Size = New System.Drawing.Size(65, 25)
            Me._firstButton.TabIndex = 13
            Me._firstButton.Text = CStr(GetResourceObject(47816))
            Me._firstButton.UseVisualStyleBackColor = False
            '
            '_fourthButton
            '
            Me._fourthButton.BackColor = System.Drawing.Color.FromArgb(0, 144, 111)
            Me._fourthButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me._fourthButton.ForeColor = System.Drawing.Color.White
            Me._fourthButton.Location = New System.Drawing.Point(240, 87)
            Me._fourthButton.Name = CStr(GetResourceObject(7520))
            Me._fourthButton.Size = New System.Drawing.Size(67, 25)
            Me._fourthButton.TabIndex = 12
            Me._fourthButton.Text = CStr(GetResourceObject(11082))
            Me._fourthButton.UseVisualStyleBackColor = False
            '
            '_secondButton
            '
            Me._secondButton.BackColor = System.Drawing.Color.FromArgb(0, 144, 111)
            Me._secondButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me._secondButton.ForeColor = System.Drawing.Color.White
            Me._secondButton.Location = New System.Drawing.Point(169, 87)
            Me._secondButton.Name = CStr(GetResourceObject(7754))
            Me._secondButton.Size = New System.Drawing.Size(65, 25)
            Me._secondButton.TabIndex = 11
            Me._secondButton.Text = CStr(GetResourceObject(11040))
            Me._secondButton.UseVisualStyleBackColor = False
            '
            '_thirdButton
            '
            Me._thirdButton.BackColor = System.Drawing.Color.FromArgb(0, 144, 111)
            Me._thirdButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me._thirdButton.ForeColor = System.Drawing.Color.White
            Me._thirdButton.Location = New System.Drawing.Point(99, 87)
            Me._thirdButton.Name = CStr(GetResourceObject(7546))
            Me._thirdButton.Size = New System.Drawing.Size(64, 25)
            Me._thirdButton.TabIndex = 10
            Me._thirdButton.Text = CStr(GetResourceObject(11058))
            Me._thirdButton.UseVisualStyleBackColor = False
            '
            '_fifthButton
            '
            Me._fifthButton.BackColor = System.Drawing.Color.FromArgb(0, 144, 111)
            Me._fifthButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me._fifthButton.ForeColor = System.Drawing.Color.White
            Me._fifthButton.Location = New System.Drawing.Point(25, 87)
            Me._fifthButton.Name = CStr(GetResourceObject(34920))
            Me._fifthButton.Size = New System.Drawing.Size(68, 25)
            Me._fifthButton.TabIndex = 9
            Me._fifthButton.Text = CStr(GetResourceObject(10300))
            Me._fifthButton.UseVisualStyleBackColor = False
            '
            '_secondTextBox
            '
            Me._secondTextBox.ContextMenuStrip = Me._secondContextMenu
            Me._secondTextBox.Dock = System.Windows.Forms.DockStyle.Top
            Me._secondTextBox.Location = New System.Drawing.Point(0, 0)
            Me._secondTextBox.Name = CStr(GetResourceObject(8540))
            Me._secondTextBox.Size = New System.Drawing.Size(170, 21)
            Me._secondTextBox.TabIndex = 90
            '
            '_deleteContextMenuItem
            '
            Me._deleteContextMenuItem.Name = CStr(GetResourceObject(25408))
            Me._deleteContextMenuItem.Size = New System.Drawing.Size(100, 22)
            Me._deleteContextMenuItem.Text = CStr(GetResourceObject(11082))
            '
            '_contextMenu
            '
            Me._contextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._deleteContextMenuItem})
            Me._contextMenu.Name = CStr(GetResourceObject(15540))
            Me._contextMenu.Size = New System.Drawing.Size(101, 26)
            '
            '_firstColumnHeader
            '
            Me._firstColumnHeader.Text = CStr(GetResourceObject(47764))
            Me._firstColumnHeader.Width = 149
            '
            '_listView
            '
            Me._listView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._firstColumnHeader})
            Me._listView.ContextMenuStrip = Me._contextMenu
            Me._listView.Dock = System.Windows.Forms.DockStyle.Fill
            Me._listView.Font = New System.Drawing.Font(CStr(GetResourceObject(5214)), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me._listView.FullRowSelect = True
            Me._listView.Location = New System.Drawing.Point(0, 21)
            Me._listView.Name = CStr(GetResourceObject(25860))
            Me._listView.ShowItemToolTips = True
            Me._listView.Size = New System.Drawing.Size(170, 558)
            Me._listView.Sorting = System.Windows.Forms.SortOrder.Ascending
            Me._listView.TabIndex = 91
            Me._listView.UseCompatibleStateImageBehavior = False
            Me._listView.View = System.Windows.Forms.View.Details
            '
            '_firstPanel
            '
            Me._firstPanel.Controls.Add(Me._listView)
            Me._firstPanel.Controls.Add(Me._secondTextBox)
            Me._firstPanel.Dock = System.Windows.Forms.DockStyle.Left
            Me._firstPanel.Location = New System.Drawing.Point(0, 0)
            Me._firstPanel.Name = CStr(GetResourceObject(8256))
            Me._firstPanel.Size = New System.Drawing.Size(170, 579)
            Me._firstPanel.TabIndex = 147
            '
            '_myProgress1
            '
            Me._myProgress1.Location = New System.Drawing.Point(240, 92)
            Me._myProgress1.Name = CStr(GetResourceObject(26068))
            Me._myProgress1.Size = New System.Drawing.Size(380, 120)
            Me._myProgress1.TabIndex = 11
            Me._myProgress1.Visible = False
            '
            'MainForm
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(1035, 579)
            Me.Controls.Add(Me._fifthPanel)
            Me.Controls.Add(Me._thirdPanel)
            Me.Controls.Add(Me._secondPanel)
            Me.Controls.Add(Me._firstPanel)
            Me.Name = "MainForm"
            AddHandler Me.Load, AddressOf Me.HandleFormLoad
            AddHandler Me.FormClosing, AddressOf Me.HandleFormClosing
            AddHandler Me._backgroundWorker1.DoWork, AddressOf Me.FetchList
            AddHandler Me._backgroundWorker1.RunWorkerCompleted, AddressOf Me.OnFetchListCompleted
            AddHandler Me._secondBackgroundWorker.DoWork, AddressOf Me.FetchSearchList
            AddHandler Me._secondBackgroundWorker.RunWorkerCompleted, AddressOf Me.OnPopulateCompleted
            AddHandler Me._thirdBackgroundWorker.DoWork, AddressOf Me.OnPopulateStart
            AddHandler Me._thirdBackgroundWorker.RunWorkerCompleted, AddressOf Me.OnWorkFinished
            AddHandler Me._backgroundWorker4.DoWork, AddressOf Me.OnRecordFetchStart
            AddHandler Me._backgroundWorker4.RunWorkerCompleted, AddressOf Me.OnRecordFetchCompleted
            AddHandler Me._secondTextBox.KeyPress, AddressOf Me.OnKeyPressed
            AddHandler Me._listView.MouseClick, AddressOf Me.OnMouseClick
            AddHandler Me._deleteContextMenuItem.Click, AddressOf Me.OnLoadClick
            AddHandler Me._dataGridView.MouseDoubleClick, AddressOf Me.OnRowDoubleClick
            AddHandler Me._dataGridView.DragEnter, AddressOf Me.OnFileDragEnter
            AddHandler Me._dataGridView.DragDrop, AddressOf Me.OnFileDragDrop
            AddHandler Me._eighthTextBox.KeyPress, AddressOf Me.ValidateInputKeyPress1
            AddHandler Me._seventhTextBox.KeyPress, AddressOf Me.ValidateInputKeyPress2
            AddHandler Me._sixthTextBox.KeyPress, AddressOf Me.ValidateInputKeyPress3
            AddHandler Me._fifthTextBox.KeyPress, AddressOf Me.ValidateInputKeyPress4
            AddHandler Me._fourthTextBox.KeyPress, AddressOf Me.ValidateInputKeyPress5
            AddHandler Me._thirdTextBox.KeyPress, AddressOf Me.ValidateInputKeyPress6
            AddHandler Me._fifthButton.Click, AddressOf Me.OnFormShown
            AddHandler Me._thirdButton.Click, AddressOf Me.OnSaveClicked
            AddHandler Me._secondButton.Click, AddressOf Me.OnValidate
            AddHandler Me._fourthButton.Click, AddressOf Me.OnEditRecord
            AddHandler Me._firstButton.Click, AddressOf Me.OnImportClick
            AddHandler Me._sixthButton.Click, AddressOf Me.OnOpenFileClick
            AddHandler Me._seventhButton.Click, AddressOf Me.OnVerifyClick
            AddHandler Me._cutMenuItem.Click, AddressOf Me.OnHelpClick
            AddHandler Me._copyMenuItem.Click, AddressOf Me.OnContentsClick
            AddHandler Me._pasteMenuItem.Click, AddressOf Me.OnIndexClick
            AddHandler Me._selectAllMenuItem.Click, AddressOf Me.OnSearchClick
            AddHandler Me._deleteMenuItem.Click, AddressOf Me.OnAboutClick
            CType(Me._dataGridView, System.ComponentModel.ISupportInitialize).EndInit()
            Me._fifthPanel.ResumeLayout(False)
            Me._thirdPanel.ResumeLayout(False)
            Me._secondContextMenu.ResumeLayout(False)
            Me._secondPanel.ResumeLayout(False)
            Me._secondPanel.PerformLayout()
            Me._contextMenu.ResumeLayout(False)
            Me._firstPanel.ResumeLayout(False)
            Me._firstPanel.PerformLayout()
            Me.ResumeLayout(False)

        End Sub

End Class
End Namespace
