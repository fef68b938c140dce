Namespace App2
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents ListContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 剪切ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 复制ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 粘贴ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 全选ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 删除ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 删除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents BackgroundWorker4 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker3 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Private components As System.ComponentModel.IContainer
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ProgressBar1 As Utilities2.ProgressIndicator

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ListContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.剪切ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.复制ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.粘贴ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.全选ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.删除ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.删除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker3 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker4 = New System.ComponentModel.BackgroundWorker()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ProgressBar1 = New Utilities2.ProgressIndicator()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.ListContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.剪切ToolStripMenuItem1, Me.复制ToolStripMenuItem1, Me.粘贴ToolStripMenuItem1, Me.ToolStripSeparator1, Me.全选ToolStripMenuItem1, Me.删除ToolStripMenuItem1})
        Me.剪切ToolStripMenuItem1.Text = LookupString(23426)
        Me.复制ToolStripMenuItem1.Text = LookupString(8580)
        Me.粘贴ToolStripMenuItem1.Text = LookupString(8532)
        Me.全选ToolStripMenuItem1.Text = LookupString(23608)
        Me.删除ToolStripMenuItem1.Text = LookupString(11082)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.删除ToolStripMenuItem})
        Me.删除ToolStripMenuItem.Text = LookupString(11082)
        Me.TextBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextBox2.ContextMenuStrip = Me.ListContextMenu
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader})
        Me.ColumnHeader.Width = 149
        Me.ListView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.FullRowSelect = True
        Me.ListView1.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.Panel1.Controls.Add(Me.ListView1)
        Me.Panel1.Controls.Add(Me.TextBox2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Size = New System.Drawing.Size(170, 569)
        Me.ColumnHeader.Text = LookupString(47764)
        Me.Label2.Text = LookupString(47764)
        Me.Label5.Text = LookupString(10864)
        Me.Label1.Text = LookupString(47790)
        Me.Label3.Text = LookupString(47778)
        Me.Label6.Text = LookupString(47824)
        Me.Label2.Location = New System.Drawing.Point(14, 23)
        Me.Label2.Size = New System.Drawing.Size(65, 15)
        Me.TextBox1.Location = New System.Drawing.Point(85, 21)
        Me.TextBox1.Size = New System.Drawing.Size(148, 21)
        Me.TextBox1.ContextMenuStrip = Me.ListContextMenu
        Me.Label5.Location = New System.Drawing.Point(239, 23)
        Me.Label5.Size = New System.Drawing.Size(58, 15)
        Me.ComboBox1.Location = New System.Drawing.Point(303, 21)
        Me.ComboBox1.Size = New System.Drawing.Size(148, 20)
        Me.Label1.Location = New System.Drawing.Point(14, 55)
        Me.Label1.Size = New System.Drawing.Size(65, 15)
        Me.TextBox3.Location = New System.Drawing.Point(85, 53)
        Me.TextBox3.Size = New System.Drawing.Size(80, 21)
        Me.Label3.Location = New System.Drawing.Point(171, 55)
        Me.Label3.Size = New System.Drawing.Size(58, 15)
        Me.TextBox4.Location = New System.Drawing.Point(235, 53)
        Me.TextBox4.Size = New System.Drawing.Size(80, 21)
        Me.Label6.Location = New System.Drawing.Point(321, 55)
        Me.Label6.Size = New System.Drawing.Size(58, 15)
        Me.TextBox5.Location = New System.Drawing.Point(385, 53)
        Me.TextBox5.Size = New System.Drawing.Size(66, 21)
        Me.Button1.Location = New System.Drawing.Point(470, 21)
        Me.Button2.Location = New System.Drawing.Point(526, 21)
        Me.Button3.Location = New System.Drawing.Point(582, 21)
        Me.Button4.Location = New System.Drawing.Point(638, 21)
        Me.Button5.Location = New System.Drawing.Point(694, 21)
        Me.Button6.Location = New System.Drawing.Point(750, 21)
        Me.Button7.Location = New System.Drawing.Point(806, 21)
        For Each b As System.Windows.Forms.Button In New System.Windows.Forms.Button() {Me.Button1, Me.Button2, Me.Button3, Me.Button4, Me.Button5, Me.Button6, Me.Button7}
            b.Size = New System.Drawing.Size(50, 52)
            Me.Panel2.Controls.Add(b)
        Next
        Me.Button1.Text = LookupString(11040)
        Me.Button2.Text = LookupString(10300)
        Me.Button3.Text = LookupString(11058)
        Me.Button4.Text = LookupString(11082)
        Me.Button5.Text = LookupString(26552)
        Me.Button6.Text = LookupString(47986)
        Me.Button7.Text = LookupString(26216)
        Me.Panel2.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label2, Me.TextBox1, Me.Label5, Me.ComboBox1, Me.Label1, Me.TextBox3, Me.Label3, Me.TextBox4, Me.Label6, Me.TextBox5})
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Size = New System.Drawing.Size(860, 90)
        Me.Label11.Location = New System.Drawing.Point(6, 6)
        Me.Label11.Size = New System.Drawing.Size(60, 25)
        Me.Label11.Text = LookupString(10558)
        Me.Label4.Location = New System.Drawing.Point(58, 7)
        Me.Label4.Size = New System.Drawing.Size(60, 25)
        Me.Label4.Text = LookupString(4322)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Size = New System.Drawing.Size(860, 35)
        Me.DataGridView1.AllowDrop = True
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ProgressBar1.Size = New System.Drawing.Size(380, 120)
        Me.ProgressBar1.Visible = False
        Me.Panel5.Controls.Add(Me.ProgressBar1)
        Me.Panel5.Controls.Add(Me.DataGridView1)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox5.Name = "TextBox5"
        Me.ComboBox1.Name = "ComboBox1"
        Me.Button1.Name = "Button1"
        Me.Button2.Name = "Button2"
        Me.Button3.Name = "Button3"
        Me.Button4.Name = "Button4"
        Me.Button5.Name = "Button5"
        Me.Button6.Name = "Button6"
        Me.Button7.Name = "Button7"
        Me.DataGridView1.Name = "DataGridView1"
        Me.ListView1.Name = "ListView1"
        Me.ClientSize = New System.Drawing.Size(1030, 569)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Text = LookupString(20890)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        AddHandler Me.Load, AddressOf ValidateAndSave
        AddHandler TextBox5.KeyPress, AddressOf HandleTextKeyPress
        AddHandler TextBox4.KeyPress, AddressOf HandleNumericKeyPress
        AddHandler TextBox3.KeyPress, AddressOf HandleSearchKeyPress
        AddHandler TextBox2.KeyPress, AddressOf HandleEnterKeyPress
        AddHandler ListView1.MouseClick, AddressOf HandleMouseDown
        AddHandler DataGridView1.MouseClick, AddressOf OnGridMouseDown
        AddHandler DataGridView1.DragEnter, AddressOf HandleFileDragEnter
        AddHandler DataGridView1.DragDrop, AddressOf HandleFileDrop
        AddHandler Button1.Click, AddressOf RefreshSelection
        AddHandler Button2.Click, AddressOf OnSaveClicked
        AddHandler Button3.Click, AddressOf ProcessPendingEdits
        AddHandler Button4.Click, AddressOf OnLoadClicked
        AddHandler Button5.Click, AddressOf OnBrowseClicked
        AddHandler Button6.Click, AddressOf OnImportRecords
        AddHandler Button7.Click, AddressOf OnPrintClicked
        AddHandler 删除ToolStripMenuItem.Click, AddressOf OnExportClicked
        AddHandler BackgroundWorker1.DoWork, AddressOf LoadLabelList
        AddHandler BackgroundWorker1.RunWorkerCompleted, AddressOf PopulateListItems
        AddHandler BackgroundWorker2.DoWork, AddressOf SearchLabelList
        AddHandler BackgroundWorker2.RunWorkerCompleted, AddressOf FillListView
        AddHandler BackgroundWorker3.DoWork, AddressOf StartBackgroundLoad
        AddHandler BackgroundWorker3.RunWorkerCompleted, AddressOf ResetAfterLoad
        AddHandler BackgroundWorker4.DoWork, AddressOf QueueDataRequest
        AddHandler BackgroundWorker4.RunWorkerCompleted, AddressOf OnRefreshCompleted
    End Sub
End Class
End Namespace
