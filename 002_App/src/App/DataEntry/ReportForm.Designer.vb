Namespace App.DataEntry
Partial Friend Class ReportForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents EditorContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 剪切ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 复制ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 粘贴ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 全选ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 删除ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScanWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents IndexWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents SaveWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ColumnNameHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnSizeHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnTypeHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnDateHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnPathHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents Panel3 As System.Windows.Forms.Panel

    Private Sub InitializeComponent()
        Me._disposableResource = New System.ComponentModel.Container()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnNameHeader = New System.Windows.Forms.ColumnHeader()
        Me.ColumnSizeHeader = New System.Windows.Forms.ColumnHeader()
        Me.ColumnTypeHeader = New System.Windows.Forms.ColumnHeader()
        Me.ColumnDateHeader = New System.Windows.Forms.ColumnHeader()
        Me.ColumnPathHeader = New System.Windows.Forms.ColumnHeader()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker3 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker4 = New System.Windows.Forms.DateTimePicker()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.剪切ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.复制ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.粘贴ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.全选ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.删除ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditorContextMenu = New System.Windows.Forms.ContextMenuStrip(CType(Me._disposableResource, System.ComponentModel.IContainer))
        Me.ScanWorker = New System.ComponentModel.BackgroundWorker()
        Me.IndexWorker = New System.ComponentModel.BackgroundWorker()
        Me.SaveWorker = New System.ComponentModel.BackgroundWorker()
        Me.SearchWorker = New System.ComponentModel.BackgroundWorker()
        Me.LoadWorker = New System.ComponentModel.BackgroundWorker()
        Me.MyProgress1 = New Utilities2.ProgressIndicator()
        Me.EditorContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.剪切ToolStripMenuItem1, Me.复制ToolStripMenuItem1, Me.粘贴ToolStripMenuItem1, Me.ToolStripSeparator1, Me.全选ToolStripMenuItem1, Me.删除ToolStripMenuItem1})
        Me.剪切ToolStripMenuItem1.Text = "剪切"
        Me.复制ToolStripMenuItem1.Text = "复制"
        Me.粘贴ToolStripMenuItem1.Text = "粘贴"
        Me.全选ToolStripMenuItem1.Text = "全选"
        Me.删除ToolStripMenuItem1.Text = "删除"
        Me.Label6.Location = New System.Drawing.Point(8, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 21)
        Me.Label6.Text = "Label6"
        Me.DateTimePicker2.Location = New System.Drawing.Point(74, 8)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(130, 21)
        Me.Label9.Location = New System.Drawing.Point(210, 10)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 21)
        Me.Label9.Text = "Label9"
        Me.DateTimePicker3.Location = New System.Drawing.Point(276, 8)
        Me.DateTimePicker3.Name = "DateTimePicker3"
        Me.DateTimePicker3.Size = New System.Drawing.Size(130, 21)
        Me.Button1.Location = New System.Drawing.Point(412, 8)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 25)
        Me.Button1.Text = "Button1"
        Me.Button2.Location = New System.Drawing.Point(498, 8)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(80, 25)
        Me.Button2.Text = "Button2"
        Me.Label8.Location = New System.Drawing.Point(584, 10)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 21)
        Me.Label8.Text = "Label8"
        Me.TextBox2.Location = New System.Drawing.Point(650, 8)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(130, 21)
        Me.Button6.Location = New System.Drawing.Point(786, 8)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(80, 25)
        Me.Button6.Text = "Button6"
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label6, Me.DateTimePicker2, Me.Label9, Me.DateTimePicker3, Me.Button1, Me.Button2, Me.Label8, Me.TextBox2, Me.Button6})
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1000, 40)
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnNameHeader, Me.ColumnSizeHeader, Me.ColumnTypeHeader, Me.ColumnDateHeader, Me.ColumnPathHeader})
        Me.ColumnNameHeader.Width = 100
        Me.ColumnSizeHeader.Width = 60
        Me.ColumnTypeHeader.Width = 60
        Me.ColumnDateHeader.Width = 60
        Me.ColumnPathHeader.Width = 60
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HideSelection = False
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 20)
        Me.Label1.Text = "Label1"
        Me.Label3.Location = New System.Drawing.Point(78, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 20)
        Me.Label3.Text = "Label3"
        Me.Label5.Location = New System.Drawing.Point(148, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 20)
        Me.Label5.Text = "Label5"
        Me.Label7.Location = New System.Drawing.Point(218, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 20)
        Me.Label7.Text = "Label7"
        Me.Label10.Location = New System.Drawing.Point(288, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 20)
        Me.Label10.Text = "Label10"
        Me.Panel4.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.Label3, Me.Label5, Me.Label7, Me.Label10})
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(360, 36)
        Me.Panel2.Controls.AddRange(New System.Windows.Forms.Control() {Me.ListView1, Me.Panel4})
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(360, 560)
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Splitter1.Name = "Splitter1"
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter2.Name = "Splitter2"
        Me.Label15.Location = New System.Drawing.Point(8, 44)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(60, 20)
        Me.Label15.Text = "Label15"
        Me.TextBox1.Location = New System.Drawing.Point(72, 40)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(128, 21)
        Me.TextBox1.ContextMenuStrip = Me.EditorContextMenu
        Me.Label16.Location = New System.Drawing.Point(213, 44)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(60, 20)
        Me.Label16.Text = "Label16"
        Me.TextBox3.Location = New System.Drawing.Point(277, 40)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(128, 21)
        Me.TextBox3.ContextMenuStrip = Me.EditorContextMenu
        Me.Label17.Location = New System.Drawing.Point(418, 44)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(60, 20)
        Me.Label17.Text = "Label17"
        Me.TextBox4.Location = New System.Drawing.Point(482, 40)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(128, 21)
        Me.TextBox4.ContextMenuStrip = Me.EditorContextMenu
        Me.Label18.Location = New System.Drawing.Point(8, 74)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(60, 20)
        Me.Label18.Text = "Label18"
        Me.TextBox5.Location = New System.Drawing.Point(72, 70)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(128, 21)
        Me.TextBox5.ContextMenuStrip = Me.EditorContextMenu
        Me.Label19.Location = New System.Drawing.Point(213, 74)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(60, 20)
        Me.Label19.Text = "Label19"
        Me.DateTimePicker1.Location = New System.Drawing.Point(277, 70)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(128, 21)
        Me.Label20.Location = New System.Drawing.Point(418, 74)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(60, 20)
        Me.Label20.Text = "Label20"
        Me.TextBox6.Location = New System.Drawing.Point(482, 70)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(128, 21)
        Me.TextBox6.ContextMenuStrip = Me.EditorContextMenu
        Me.Label21.Location = New System.Drawing.Point(8, 104)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(60, 20)
        Me.Label21.Text = "Label21"
        Me.TextBox7.Location = New System.Drawing.Point(72, 100)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(128, 21)
        Me.TextBox7.ContextMenuStrip = Me.EditorContextMenu
        Me.Label22.Location = New System.Drawing.Point(213, 104)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(60, 20)
        Me.Label22.Text = "Label22"
        Me.DateTimePicker4.Location = New System.Drawing.Point(277, 100)
        Me.DateTimePicker4.Name = "DateTimePicker4"
        Me.DateTimePicker4.Size = New System.Drawing.Size(128, 21)
        Me.Label23.Location = New System.Drawing.Point(418, 104)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(60, 20)
        Me.Label23.Text = "Label23"
        Me.TextBox8.Location = New System.Drawing.Point(482, 100)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(128, 21)
        Me.TextBox8.ContextMenuStrip = Me.EditorContextMenu
        Me.Label24.Location = New System.Drawing.Point(8, 134)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(60, 20)
        Me.Label24.Text = "Label24"
        Me.TextBox9.Location = New System.Drawing.Point(72, 130)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(128, 21)
        Me.TextBox9.ContextMenuStrip = Me.EditorContextMenu
        Me.Label25.Location = New System.Drawing.Point(213, 134)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(60, 20)
        Me.Label25.Text = "Label25"
        Me.TextBox10.Location = New System.Drawing.Point(277, 130)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(128, 21)
        Me.TextBox10.ContextMenuStrip = Me.EditorContextMenu
        Me.Label26.Location = New System.Drawing.Point(418, 134)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(60, 20)
        Me.Label26.Text = "Label26"
        Me.TextBox11.Location = New System.Drawing.Point(482, 130)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(128, 21)
        Me.TextBox11.ContextMenuStrip = Me.EditorContextMenu
        Me.Label27.Location = New System.Drawing.Point(8, 164)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(60, 20)
        Me.Label27.Text = "Label27"
        Me.TextBox12.Location = New System.Drawing.Point(72, 160)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(128, 21)
        Me.TextBox12.ContextMenuStrip = Me.EditorContextMenu
        Me.Label11.Location = New System.Drawing.Point(213, 164)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(60, 20)
        Me.Label11.Text = "Label11"
        Me.TextBox13.Location = New System.Drawing.Point(277, 160)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New System.Drawing.Size(128, 21)
        Me.TextBox13.ContextMenuStrip = Me.EditorContextMenu
        Me.Label2.Location = New System.Drawing.Point(8, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 20)
        Me.Label2.Text = "Label2"
        Me.Label4.Location = New System.Drawing.Point(72, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 20)
        Me.Label4.Text = "Label4"
        Me.Button3.Location = New System.Drawing.Point(360, 8)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(80, 25)
        Me.Button3.Text = "Button3"
        Me.Button4.Location = New System.Drawing.Point(446, 8)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(80, 25)
        Me.Button4.Text = "Button4"
        Me.Button5.Location = New System.Drawing.Point(532, 8)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(80, 25)
        Me.Button5.Text = "Button5"
        Me.Panel5.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label2, Me.Label4, Me.Button3, Me.Button4, Me.Button5, Me.Label15, Me.TextBox1, Me.Label16, Me.TextBox3, Me.Label17, Me.TextBox4, Me.Label18, Me.TextBox5, Me.Label19, Me.DateTimePicker1, Me.Label20, Me.TextBox6, Me.Label21, Me.TextBox7, Me.Label22, Me.DateTimePicker4, Me.Label23, Me.TextBox8, Me.Label24, Me.TextBox9, Me.Label25, Me.TextBox10, Me.Label26, Me.TextBox11, Me.Label27, Me.TextBox12, Me.Label11, Me.TextBox13})
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(640, 200)
        Me.Panel3.Controls.AddRange(New System.Windows.Forms.Control() {Me.DataGridView1, Me.Splitter2, Me.Panel5})
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Name = "Panel3"
        Me.MyProgress1.Name = "MyProgress1"
        Me.MyProgress1.Size = New System.Drawing.Size(300, 60)
        Me.MyProgress1.Visible = False
        Me.ClientSize = New System.Drawing.Size(1000, 600)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.MyProgress1, Me.Panel3, Me.Splitter1, Me.Panel2, Me.Panel1})
        Me.Name = "ReportForm"
        AddHandler Me.Load, AddressOf HandleFormLoad
        AddHandler Me.FormClosing, AddressOf HandleFormClosing
        AddHandler Me.Button2.Click, AddressOf HandleLoadClick
        AddHandler Me.Button3.Click, AddressOf SaveRecord
        AddHandler Me.Button4.Click, AddressOf ToggleBusyState
        AddHandler Me.Button5.Click, AddressOf RefreshRecordView
        AddHandler Me.Button6.Click, AddressOf CheckAndNotify
        AddHandler Me.ListView1.MouseClick, AddressOf HandleListMouseClick
        AddHandler Me.DataGridView1.CellMouseClick, AddressOf SelectGridCell
        AddHandler Me.TextBox2.KeyPress, AddressOf FilterTextKeyPress
        AddHandler Me.TextBox3.KeyPress, AddressOf FilterListKeyPress
        AddHandler Me.TextBox4.KeyPress, AddressOf FilterEditKeyPress
        AddHandler Me.TextBox6.KeyPress, AddressOf FilterSearchKeyPress
        AddHandler Me.剪切ToolStripMenuItem1.Click, AddressOf OnActionOneClick
        AddHandler Me.复制ToolStripMenuItem1.Click, AddressOf OnActionTwoClick
        AddHandler Me.粘贴ToolStripMenuItem1.Click, AddressOf OnActionThreeClick
        AddHandler Me.全选ToolStripMenuItem1.Click, AddressOf OnActionFourClick
        AddHandler Me.删除ToolStripMenuItem1.Click, AddressOf ShowStatusText
        AddHandler Me.IndexWorker.DoWork, AddressOf ReadRangeKeys
        AddHandler Me.IndexWorker.RunWorkerCompleted, AddressOf HandleWorkerCompleted
        AddHandler Me.LoadWorker.DoWork, AddressOf ReadAllKeys
        AddHandler Me.LoadWorker.RunWorkerCompleted, AddressOf PopulateListView
        AddHandler Me.ScanWorker.DoWork, AddressOf SearchKeys
        AddHandler Me.ScanWorker.RunWorkerCompleted, AddressOf OnScanWorkerCompleted
        AddHandler Me.SearchWorker.DoWork, AddressOf WireUpHandlers
        AddHandler Me.SearchWorker.RunWorkerCompleted, AddressOf OnLoadCompleted
        AddHandler Me.SaveWorker.DoWork, AddressOf BeginFetch
        AddHandler Me.SaveWorker.RunWorkerCompleted, AddressOf OnFetchCompleted
    End Sub
End Class
End Namespace
