Namespace App.Editor2
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents BackgroundWorker4 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 剪切ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 复制ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 粘贴ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 全选ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 删除ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker3 As System.ComponentModel.BackgroundWorker
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents MyProgress1 As Utilities2.ProgressIndicator
    Private components As System.ComponentModel.IContainer

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker3 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker4 = New System.ComponentModel.BackgroundWorker()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.剪切ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.复制ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.粘贴ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.全选ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.删除ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker3 = New System.Windows.Forms.DateTimePicker()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.MyProgress1 = New Utilities2.ProgressIndicator()
        Me.Panel3.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.剪切ToolStripMenuItem1, Me.复制ToolStripMenuItem1, Me.粘贴ToolStripMenuItem1, Me.ToolStripSeparator1, Me.全选ToolStripMenuItem1, Me.删除ToolStripMenuItem1})
        Me.剪切ToolStripMenuItem1.Text = ResolveResource(23426)
        Me.复制ToolStripMenuItem1.Text = ResolveResource(8580)
        Me.粘贴ToolStripMenuItem1.Text = ResolveResource(8532)
        Me.全选ToolStripMenuItem1.Text = ResolveResource(23608)
        Me.删除ToolStripMenuItem1.Text = ResolveResource(11082)
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.ListView1)
        Me.Panel3.Controls.Add(Me.LinkLabel1)
        Me.Panel3.Controls.Add(Me.LinkLabel2)
        Me.Panel3.Controls.Add(Me.LinkLabel3)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Size = New System.Drawing.Size(333, 693)
        '
        'ListView1
        '
        Me.ListView1.CheckBoxes = True
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5})
        Me.ListView1.FullRowSelect = True
        Me.ListView1.Location = New System.Drawing.Point(0, 0)
        Me.ListView1.Size = New System.Drawing.Size(333, 663)
        Me.ListView1.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.ColumnHeader1.Text = ""
        Me.ColumnHeader1.Width = 23
        Me.ColumnHeader2.Text = ResolveResource(10174)
        Me.ColumnHeader2.Width = 123
        Me.ColumnHeader3.Text = ResolveResource(12418)
        Me.ColumnHeader3.Width = 57
        Me.ColumnHeader4.Text = ResolveResource(35112)
        Me.ColumnHeader4.Width = 66
        Me.ColumnHeader5.Text = ResolveResource(25882)
        Me.ColumnHeader5.Width = 39
        '
        'LinkLabel1, LinkLabel2, LinkLabel3
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(9, 672)
        Me.LinkLabel1.Text = ResolveResource(23608)
        Me.LinkLabel1.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(59, 672)
        Me.LinkLabel2.Text = ResolveResource(35102)
        Me.LinkLabel2.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Location = New System.Drawing.Point(120, 672)
        Me.LinkLabel3.Text = ResolveResource(35094)
        Me.LinkLabel3.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        '
        'Splitter1
        '
        Me.Splitter1.Enabled = False
        Me.Splitter1.Size = New System.Drawing.Size(3, 693)
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.DateTimePicker2)
        Me.Panel7.Controls.Add(Me.DateTimePicker3)
        Me.Panel7.Controls.Add(Me.Button1)
        Me.Panel7.Controls.Add(Me.TextBox1)
        Me.Panel7.Controls.Add(Me.Button2)
        Me.Panel7.Controls.Add(Me.TextBox2)
        Me.Panel7.Controls.Add(Me.Button3)
        Me.Panel7.Controls.Add(Me.Label4)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel7.Size = New System.Drawing.Size(679, 90)
        Me.DateTimePicker2.CustomFormat = ResolveResource(25912)
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker2.Location = New System.Drawing.Point(15, 15)
        Me.DateTimePicker2.Size = New System.Drawing.Size(155, 21)
        Me.DateTimePicker3.CustomFormat = ResolveResource(25912)
        Me.DateTimePicker3.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker3.Location = New System.Drawing.Point(185, 15)
        Me.DateTimePicker3.Size = New System.Drawing.Size(155, 21)
        Me.Button1.Location = New System.Drawing.Point(355, 11)
        Me.Button1.Size = New System.Drawing.Size(99, 28)
        Me.Button1.Text = ResolveResource(10300)
        Me.TextBox1.ContextMenuStrip = Me.ContextMenuStrip2
        Me.TextBox1.Location = New System.Drawing.Point(15, 55)
        Me.TextBox1.Size = New System.Drawing.Size(155, 21)
        Me.Button2.Location = New System.Drawing.Point(185, 51)
        Me.Button2.Size = New System.Drawing.Size(99, 28)
        Me.Button2.Text = ResolveResource(10300)
        Me.TextBox2.ContextMenuStrip = Me.ContextMenuStrip2
        Me.TextBox2.Location = New System.Drawing.Point(300, 55)
        Me.TextBox2.Size = New System.Drawing.Size(155, 21)
        Me.Button3.Location = New System.Drawing.Point(470, 51)
        Me.Button3.Size = New System.Drawing.Size(99, 28)
        Me.Button3.Text = ResolveResource(10300)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(590, 58)
        Me.Label4.Text = ResolveResource(4322)
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView2.Dock = System.Windows.Forms.DockStyle.Top
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView2.Size = New System.Drawing.Size(679, 220)
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Controls.Add(Me.MyProgress1)
        '
        'MyProgress1
        '
        Me.MyProgress1.Location = New System.Drawing.Point(150, 100)
        Me.MyProgress1.Size = New System.Drawing.Size(380, 120)
        Me.MyProgress1.ProgressText = ResolveResource(26094)
        Me.MyProgress1.Visible = False
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1015, 693)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.DataGridView2)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.Panel3)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        AddHandler Me.Load, AddressOf OnFormLoad
        AddHandler Me.Button1.Click, AddressOf RefreshStatus
        AddHandler Me.Button2.Click, AddressOf OnSaveRequested
        AddHandler Me.Button3.Click, AddressOf OnRefreshRequested
        AddHandler Me.LinkLabel1.LinkClicked, AddressOf OnSelectAllLinkClicked
        AddHandler Me.LinkLabel2.LinkClicked, AddressOf OnClearAllLinkClicked
        AddHandler Me.LinkLabel3.LinkClicked, AddressOf OnToggleAllLinkClicked
        AddHandler Me.ListView1.MouseClick, AddressOf OnFormMouseClick
        AddHandler Me.DataGridView2.CellMouseDown, AddressOf OnCellMouseDown
        AddHandler Me.BackgroundWorker1.DoWork, AddressOf LoadItems
        AddHandler Me.BackgroundWorker1.RunWorkerCompleted, AddressOf PopulateListView
        AddHandler Me.BackgroundWorker2.DoWork, AddressOf StartBackgroundLoad
        AddHandler Me.BackgroundWorker2.RunWorkerCompleted, AddressOf OnLoadWorkerFinished
        AddHandler Me.BackgroundWorker3.DoWork, AddressOf StartBackgroundSave
        AddHandler Me.BackgroundWorker3.RunWorkerCompleted, AddressOf OnSaveWorkerFinished
        AddHandler Me.BackgroundWorker4.DoWork, AddressOf LoadEntries
        AddHandler Me.BackgroundWorker4.RunWorkerCompleted, AddressOf PopulateRecordsFromTable
    End Sub
End Class
End Namespace
