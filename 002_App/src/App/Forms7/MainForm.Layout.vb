Imports System.ComponentModel

Namespace App.Forms7
    Partial Class MainForm
        Inherits System.Windows.Forms.Form

        Private components As System.ComponentModel.IContainer
        Friend WithEvents Panel1 As System.Windows.Forms.Panel
        Friend WithEvents Panel3 As System.Windows.Forms.Panel
        Friend WithEvents Panel5 As System.Windows.Forms.Panel
        Friend WithEvents Panel6 As System.Windows.Forms.Panel
        Friend WithEvents Panel7 As System.Windows.Forms.Panel
        Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
        Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
        Friend WithEvents Label1 As System.Windows.Forms.Label
        Friend WithEvents Label2 As System.Windows.Forms.Label
        Friend WithEvents Label3 As System.Windows.Forms.Label
        Friend WithEvents Label4 As System.Windows.Forms.Label
        Friend WithEvents Label6 As System.Windows.Forms.Label
        Friend WithEvents Label9 As System.Windows.Forms.Label
        Friend WithEvents Button1 As System.Windows.Forms.Button
        Friend WithEvents Button2 As System.Windows.Forms.Button
        Friend WithEvents Button3 As System.Windows.Forms.Button
        Friend WithEvents Button4 As System.Windows.Forms.Button
        Friend WithEvents Button5 As System.Windows.Forms.Button
        Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
        Friend WithEvents DateTimePicker3 As System.Windows.Forms.DateTimePicker
        Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
        Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
        Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
        Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
        Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
        Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
        Friend WithEvents ListView1 As System.Windows.Forms.ListView
        Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
        Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
        Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
        Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
        Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
        Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
        Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
        Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
        Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
        Friend WithEvents GridContextMenu As System.Windows.Forms.ContextMenuStrip
        Friend WithEvents 复制单号ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents 修改ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents 删除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents 清除账单状态ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents 剪切ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents 复制ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents 粘贴ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents 全选ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents 删除ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents OrderWorker As System.ComponentModel.BackgroundWorker
        Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
        Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
        Friend WithEvents BackgroundWorker3 As System.ComponentModel.BackgroundWorker
        Friend WithEvents BackgroundWorker5 As System.ComponentModel.BackgroundWorker
        Friend WithEvents MyProgress1 As Global.Utilities2.ProgressIndicator

        Public Sub New()
            InitializeComponent()
            _contextKey = DateTimePicker2
            _contextValue = DateTimePicker3
        End Sub

        Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container()
            Me.Panel1 = New System.Windows.Forms.Panel()
            Me.Panel3 = New System.Windows.Forms.Panel()
            Me.Panel5 = New System.Windows.Forms.Panel()
            Me.Panel6 = New System.Windows.Forms.Panel()
            Me.Panel7 = New System.Windows.Forms.Panel()
            Me.Splitter1 = New System.Windows.Forms.Splitter()
            Me.Splitter2 = New System.Windows.Forms.Splitter()
            Me.Label1 = New System.Windows.Forms.Label()
            Me.Label2 = New System.Windows.Forms.Label()
            Me.Label3 = New System.Windows.Forms.Label()
            Me.Label4 = New System.Windows.Forms.Label()
            Me.Label6 = New System.Windows.Forms.Label()
            Me.Label9 = New System.Windows.Forms.Label()
            Me.Button1 = New System.Windows.Forms.Button()
            Me.Button2 = New System.Windows.Forms.Button()
            Me.Button3 = New System.Windows.Forms.Button()
            Me.Button4 = New System.Windows.Forms.Button()
            Me.Button5 = New System.Windows.Forms.Button()
            Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
            Me.DateTimePicker3 = New System.Windows.Forms.DateTimePicker()
            Me.TextBox1 = New System.Windows.Forms.TextBox()
            Me.TextBox2 = New System.Windows.Forms.TextBox()
            Me.TextBox3 = New System.Windows.Forms.TextBox()
            Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
            Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
            Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
            Me.ListView1 = New System.Windows.Forms.ListView()
            Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
            Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
            Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
            Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
            Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
            Me.DataGridView1 = New System.Windows.Forms.DataGridView()
            Me.DataGridView2 = New System.Windows.Forms.DataGridView()
            Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
            Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
            Me.GridContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
            Me.复制单号ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me.修改ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me.删除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
            Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
            Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
            Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
            Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
            Me.清除账单状态ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me.剪切ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
            Me.复制ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
            Me.粘贴ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
            Me.全选ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
            Me.删除ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
            Me.OrderWorker = New System.ComponentModel.BackgroundWorker()
            Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
            Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
            Me.BackgroundWorker3 = New System.ComponentModel.BackgroundWorker()
            Me.BackgroundWorker5 = New System.ComponentModel.BackgroundWorker()
            Me.MyProgress1 = New Global.Utilities2.ProgressIndicator()
            Me.SuspendLayout()
            '
            'ContextMenuStrip1
            '
            Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.复制单号ToolStripMenuItem, Me.ToolStripSeparator2, Me.修改ToolStripMenuItem, Me.ToolStripSeparator1, Me.删除ToolStripMenuItem})
            Me.复制单号ToolStripMenuItem.Text = LookupOrderValue(8580)
            Me.修改ToolStripMenuItem.Text = LookupOrderValue(11058)
            Me.删除ToolStripMenuItem.Text = LookupOrderValue(11082)
            '
            'ContextMenuStrip2
            '
            Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripSeparator3, Me.清除账单状态ToolStripMenuItem})
            Me.ToolStripMenuItem1.Text = LookupOrderValue(8580)
            Me.清除账单状态ToolStripMenuItem.Text = LookupOrderValue(66448)
            '
            'GridContextMenu
            '
            Me.GridContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.剪切ToolStripMenuItem1, Me.复制ToolStripMenuItem1, Me.粘贴ToolStripMenuItem1, Me.ToolStripSeparator4, Me.全选ToolStripMenuItem1, Me.删除ToolStripMenuItem1})
            Me.剪切ToolStripMenuItem1.Text = LookupOrderValue(23426)
            Me.复制ToolStripMenuItem1.Text = LookupOrderValue(8580)
            Me.粘贴ToolStripMenuItem1.Text = LookupOrderValue(8532)
            Me.全选ToolStripMenuItem1.Text = LookupOrderValue(23608)
            Me.删除ToolStripMenuItem1.Text = LookupOrderValue(11082)
            '
            'Panel5
            '
            Me.Panel5.Controls.Add(Me.Label3)
            Me.Panel5.Controls.Add(Me.DateTimePicker2)
            Me.Panel5.Controls.Add(Me.Label4)
            Me.Panel5.Controls.Add(Me.DateTimePicker3)
            Me.Panel5.Controls.Add(Me.Label1)
            Me.Panel5.Controls.Add(Me.TextBox1)
            Me.Panel5.Controls.Add(Me.Button2)
            Me.Panel5.Controls.Add(Me.Label2)
            Me.Panel5.Controls.Add(Me.TextBox2)
            Me.Panel5.Controls.Add(Me.Button3)
            Me.Panel5.Controls.Add(Me.Button4)
            Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
            Me.Panel5.Size = New System.Drawing.Size(1000, 40)
            Me.Label3.Location = New System.Drawing.Point(8, 12)
            Me.Label3.Size = New System.Drawing.Size(40, 16)
            Me.DateTimePicker2.Location = New System.Drawing.Point(50, 9)
            Me.DateTimePicker2.Size = New System.Drawing.Size(120, 21)
            Me.Label4.Location = New System.Drawing.Point(175, 12)
            Me.Label4.Size = New System.Drawing.Size(40, 16)
            Me.DateTimePicker3.Location = New System.Drawing.Point(217, 9)
            Me.DateTimePicker3.Size = New System.Drawing.Size(120, 21)
            Me.Label1.Location = New System.Drawing.Point(345, 12)
            Me.Label1.Size = New System.Drawing.Size(40, 16)
            Me.TextBox1.ContextMenuStrip = Me.GridContextMenu
            Me.TextBox1.Location = New System.Drawing.Point(387, 9)
            Me.TextBox1.Size = New System.Drawing.Size(120, 21)
            Me.Button2.Location = New System.Drawing.Point(510, 8)
            Me.Button2.Size = New System.Drawing.Size(60, 23)
            Me.Button2.Text = LookupOrderValue(47868)
            Me.Label2.Location = New System.Drawing.Point(578, 12)
            Me.Label2.Size = New System.Drawing.Size(40, 16)
            Me.TextBox2.ContextMenuStrip = Me.GridContextMenu
            Me.TextBox2.Location = New System.Drawing.Point(620, 9)
            Me.TextBox2.Size = New System.Drawing.Size(120, 21)
            Me.Button3.Location = New System.Drawing.Point(743, 8)
            Me.Button3.Size = New System.Drawing.Size(60, 23)
            Me.Button3.Text = LookupOrderValue(47868)
            Me.Button4.Location = New System.Drawing.Point(810, 8)
            Me.Button4.Size = New System.Drawing.Size(60, 23)
            Me.Button4.Text = LookupOrderValue(26216)
            '
            'Panel1
            '
            Me.Panel1.Controls.Add(Me.ListView1)
            Me.Panel1.Controls.Add(Me.Panel7)
            Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
            Me.Panel1.Size = New System.Drawing.Size(360, 560)
            Me.Panel7.Controls.Add(Me.Label6)
            Me.Panel7.Controls.Add(Me.TextBox3)
            Me.Panel7.Controls.Add(Me.LinkLabel1)
            Me.Panel7.Controls.Add(Me.LinkLabel2)
            Me.Panel7.Controls.Add(Me.LinkLabel3)
            Me.Panel7.Controls.Add(Me.Button1)
            Me.Panel7.Dock = System.Windows.Forms.DockStyle.Top
            Me.Panel7.Size = New System.Drawing.Size(360, 60)
            Me.Label6.Location = New System.Drawing.Point(8, 10)
            Me.Label6.Size = New System.Drawing.Size(40, 16)
            Me.TextBox3.ContextMenuStrip = Me.GridContextMenu
            Me.TextBox3.Location = New System.Drawing.Point(50, 7)
            Me.TextBox3.Size = New System.Drawing.Size(200, 21)
            Me.LinkLabel1.Location = New System.Drawing.Point(8, 38)
            Me.LinkLabel1.Size = New System.Drawing.Size(60, 16)
            Me.LinkLabel1.Text = LookupOrderValue(23608)
            Me.LinkLabel2.Location = New System.Drawing.Point(72, 38)
            Me.LinkLabel2.Size = New System.Drawing.Size(60, 16)
            Me.LinkLabel3.Location = New System.Drawing.Point(136, 38)
            Me.LinkLabel3.Size = New System.Drawing.Size(60, 16)
            Me.Button1.Location = New System.Drawing.Point(260, 33)
            Me.Button1.Size = New System.Drawing.Size(90, 23)
            Me.Button1.Text = LookupOrderValue(66356)
            Me.ListView1.CheckBoxes = True
            Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5})
            Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ListView1.FullRowSelect = True
            Me.ListView1.View = System.Windows.Forms.View.Details
            Me.ColumnHeader1.Width = 30
            Me.ColumnHeader2.Width = 120
            Me.ColumnHeader3.Width = 60
            Me.ColumnHeader4.Width = 70
            Me.ColumnHeader5.Width = 60
            Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Left
            '
            'Panel3
            '
            Me.Panel3.Controls.Add(Me.DataGridView1)
            Me.Panel3.Controls.Add(Me.Splitter2)
            Me.Panel3.Controls.Add(Me.Panel6)
            Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
            Me.Panel6.Controls.Add(Me.DataGridView2)
            Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
            Me.Panel6.Size = New System.Drawing.Size(640, 200)
            Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Top
            Me.DataGridView2.AllowUserToAddRows = False
            Me.DataGridView2.AllowUserToDeleteRows = False
            Me.DataGridView2.ColumnCount = 2
            Me.DataGridView2.ContextMenuStrip = Me.ContextMenuStrip2
            Me.DataGridView2.Dock = System.Windows.Forms.DockStyle.Fill
            Me.DataGridView2.ReadOnly = True
            Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
            Me.DataGridView1.AllowUserToAddRows = False
            Me.DataGridView1.AllowUserToDeleteRows = False
            Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
            Me.DataGridView1.ContextMenuStrip = Me.ContextMenuStrip1
            Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
            Me.DataGridView1.ReadOnly = True
            Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
            '
            'MyProgress1
            '
            Me.MyProgress1.Location = New System.Drawing.Point(380, 250)
            Me.MyProgress1.Visible = False
            '
            'MainForm
            '
            Me.ClientSize = New System.Drawing.Size(1000, 600)
            Me.Controls.Add(Me.MyProgress1)
            Me.Controls.Add(Me.Panel3)
            Me.Controls.Add(Me.Splitter1)
            Me.Controls.Add(Me.Panel1)
            Me.Controls.Add(Me.Panel5)
            Me.Text = LookupOrderValue(66356)
            Me.TextBox1.Name = "TextBox1"
            Me.TextBox2.Name = "TextBox2"
            Me.TextBox3.Name = "TextBox3"
            Me.Button1.Name = "Button1"
            Me.Button2.Name = "Button2"
            Me.Button3.Name = "Button3"
            Me.Button4.Name = "Button4"
            Me.Button5.Name = "Button5"
            Me.DataGridView1.Name = "DataGridView1"
            Me.DataGridView2.Name = "DataGridView2"
            Me.ListView1.Name = "ListView1"
            Me.LinkLabel1.Name = "LinkLabel1"
            Me.LinkLabel2.Name = "LinkLabel2"
            Me.LinkLabel3.Name = "LinkLabel3"
            Me.DateTimePicker2.Name = "DateTimePicker2"
            Me.DateTimePicker3.Name = "DateTimePicker3"
            AddHandler Me.LinkLabel2.LinkClicked, AddressOf Me.ClearSelection2
            AddHandler Me.LinkLabel3.LinkClicked, AddressOf Me.InvertSelection
            AddHandler Me.Button1.Click, AddressOf Me.RunImportWorkflow
            AddHandler Me.Button2.Click, AddressOf Me.RefreshButtonStates
            AddHandler Me.Button3.Click, AddressOf Me.ApplyViewState
            AddHandler Me.Button4.Click, AddressOf Me.OpenEditor
            AddHandler Me.TextBox3.KeyPress, AddressOf Me.OnFieldKeyPress
            AddHandler Me.ListView1.MouseDown, AddressOf Me.OnFieldMouseDown
            AddHandler Me.DataGridView1.CellMouseDown, AddressOf Me.HandleCellRightClick
            AddHandler Me.DataGridView2.CellMouseUp, AddressOf Me.HandleCellMouseUp
            AddHandler Me.复制单号ToolStripMenuItem.Click, AddressOf Me.ReadAndApplyValue
            AddHandler Me.修改ToolStripMenuItem.Click, AddressOf Me.OnEditButtonClick
            AddHandler Me.删除ToolStripMenuItem.Click, AddressOf Me.ProcessPendingItems
            AddHandler Me.ToolStripMenuItem1.Click, AddressOf Me.LoadTextValue
            AddHandler Me.清除账单状态ToolStripMenuItem.Click, AddressOf Me.ConfirmAndProcess
            AddHandler Me.剪切ToolStripMenuItem1.Click, AddressOf Me.OnFirstButtonClick
            AddHandler Me.复制ToolStripMenuItem1.Click, AddressOf Me.OnPreviousButtonClick
            AddHandler Me.粘贴ToolStripMenuItem1.Click, AddressOf Me.OnNextButtonClick
            AddHandler Me.全选ToolStripMenuItem1.Click, AddressOf Me.OnLastButtonClick
            AddHandler Me.删除ToolStripMenuItem1.Click, AddressOf Me.OnRefreshButtonClick
            AddHandler Me.BackgroundWorker1.DoWork, AddressOf Me.StartWorker
            AddHandler Me.BackgroundWorker1.RunWorkerCompleted, AddressOf Me.OnWorkerCompleted
            AddHandler Me.BackgroundWorker2.DoWork, AddressOf Me.StartSecondaryWorker
            AddHandler Me.BackgroundWorker2.RunWorkerCompleted, AddressOf Me.OnSecondaryWorkerCompleted
            AddHandler Me.BackgroundWorker3.DoWork, AddressOf Me.LoadNames
            AddHandler Me.BackgroundWorker3.RunWorkerCompleted, AddressOf Me.OnLoadWorkerCompleted
            AddHandler Me.BackgroundWorker5.DoWork, AddressOf Me.LoadLists
            AddHandler Me.BackgroundWorker5.RunWorkerCompleted, AddressOf Me.OnWorkerCompleted2
            AddHandler Me.OrderWorker.DoWork, AddressOf Me.LoadLists
            AddHandler Me.OrderWorker.RunWorkerCompleted, AddressOf Me.OnWorkerCompleted2
            Me.ResumeLayout(False)
        End Sub

        Private Sub LoadLists(ByVal sender As Object, ByVal e As DoWorkEventArgs)
            Dim keys() As String = Nothing
            Dim names() As String = Nothing
            _isFiltering = Global.DataAccess.DbQueries.ReadRowsIntoArray(keys, _contextKey, _contextValue)
            _itemList = keys
            _canContinue = Global.DataAccess.DbQueries.ExecuteQueryAndFill(TextBox3.Text, names, _contextKey, _contextValue)
            _nameList = names
        End Sub

        Private Sub LoadNames(ByVal sender As Object, ByVal e As DoWorkEventArgs)
            Dim names() As String = Nothing
            _canContinue = Global.DataAccess.DbQueries.ExecuteQueryAndFill(_pendingQuery, names, _contextKey, _contextValue)
            _nameList = names
        End Sub

        Friend Shared Sub RegisterSubscriber(e As Object)
            RegisterInstance(e)
        End Sub

        Friend Shared Function LookupOrderValue(e As Integer) As String
            Return Localization3.ResourceLookup.GetString(e)
        End Function

        Friend Sub SetContextMenuStrip2(e As ContextMenuStrip)
            ContextMenuStrip2 = e
        End Sub

        Friend Function GetContextMenuStrip2() As ContextMenuStrip
            Return ContextMenuStrip2
        End Function

        Friend Function GetControlA() As ContextMenuStrip
            Return GridContextMenu
        End Function

        Friend Sub SetBackgroundWorker1(e As BackgroundWorker)
            BackgroundWorker1 = e
        End Sub

        Friend Sub SetBackgroundWorker2(e As BackgroundWorker)
            BackgroundWorker2 = e
        End Sub

        Friend Sub SetBackgroundWorker3(e As BackgroundWorker)
            BackgroundWorker3 = e
        End Sub

        Friend Sub SetBackgroundWorker5(e As BackgroundWorker)
            BackgroundWorker5 = e
        End Sub

        Friend Sub SetColumnHeader1(e As ColumnHeader)
            ColumnHeader1 = e
        End Sub

        Friend Sub SetColumnHeader2(e As ColumnHeader)
            ColumnHeader2 = e
        End Sub

        Friend Sub SetColumnHeader3(e As ColumnHeader)
            ColumnHeader3 = e
        End Sub

        Friend Sub SetColumnHeader4(e As ColumnHeader)
            ColumnHeader4 = e
        End Sub

        Friend Sub SetColumnHeader5(e As ColumnHeader)
            ColumnHeader5 = e
        End Sub

        Friend Shared Function GetItemByKey(e As Object, o As Long) As Object
            Return CType(e, MainForm).LoadRecord(o)
        End Function

        Friend Shared Function IsValidEntry(e As Object) As Boolean
            Return Global.DataAccess.DbQueries.HasRecordWithKey(e)
        End Function

        Friend Shared Function GetCurrentItem(e As Object) As String
            Return CType(e, MainForm).BuildStampCode()
        End Function

        Friend Shared Function CheckRange(e As Object) As Boolean
            Return Global.DataAccess.DbQueries.SetRecordParameters(e)
        End Function

        Friend Shared Function JoinAll(e As String()) As String
            Return String.Join("", e)
        End Function

        Friend Shared Sub SetWorkerReportsProgress(e As Object, o As Boolean)
            CType(e, BackgroundWorker).WorkerReportsProgress = o
        End Sub

        Friend Shared Sub SetWorkerSupportsCancel(e As Object, o As Boolean)
            CType(e, BackgroundWorker).WorkerSupportsCancellation = o
        End Sub

        Friend Shared Function IsWorkerBusy(e As Object) As Boolean
            Return CType(e, BackgroundWorker).IsBusy
        End Function

        Friend Shared Sub StartWorker(e As Object)
            CType(e, BackgroundWorker).RunWorkerAsync()
        End Sub

        Friend Shared Function ReadStatus(e As Object) As Object
            Return CType(e, MainForm).BackgroundWorker3
        End Function

        Friend Shared Function ReadFlag(e As Object) As Object
            Return CType(e, MainForm).BackgroundWorker5
        End Function

        Friend Shared Function ReadCounter(e As Object) As Object
            Return CType(e, MainForm).BackgroundWorker1
        End Function

        Friend Shared Function ReadTotal(e As Object) As Object
            Return CType(e, MainForm).BackgroundWorker2
        End Function

        Friend Shared Function CallSessionState(e As Object) As Object
            Return CType(e, MainForm).OrderWorker
        End Function

        Friend Shared Sub SendLongValue(e As Object, o As Long)
            CType(e, Global.Utilities2.ProgressIndicator).Value = o
        End Sub

        Friend Shared Sub SendTextSecond(e As Object, o As String)
            CType(e, Global.Utilities2.ProgressIndicator).ProgressText = o
        End Sub

        Friend Shared Sub RunJobCleanup(e As Object)
            CType(e, Global.Utilities2.ProgressIndicator).Refresh()
        End Sub

        Friend Shared Function GetMyProgress1(e As Object) As Object
            Return CType(e, MainForm).MyProgress1
        End Function

        Friend Shared Sub SetControlVisible(e As Object, o As Boolean)
            CType(e, Control).Visible = o
        End Sub

        Friend Shared Sub SetControlEnabled(e As Object, o As Boolean)
            CType(e, Control).Enabled = o
        End Sub

        Friend Shared Sub CallResetState(e As Object)
            CType(e, MainForm).DataGridView2.Rows.Clear()
        End Sub

        Friend Shared Sub ShowRecord(e As Object, o As Object())
            CType(e, MainForm).DataGridView2.Rows.Add(o)
        End Sub

        Friend Shared Function BuildDisplayText(e As String) As Object()
            Return New Object() {"", e}
        End Function

        Friend Shared Sub SendKeysText(e As String)
            SendKeys.Send(e)
        End Sub

        Friend Shared Function GetListView1(e As Object) As Object
            Return CType(e, MainForm).ListView1
        End Function

        Friend Shared Function GetListItems(e As Object) As Object
            Return CType(e, ListView).Items
        End Function

        Friend Shared Sub ClearListItems(e As Object)
            CType(e, ListView.ListViewItemCollection).Clear()
        End Sub

        Friend Shared Function GetListItemCount(e As Object) As Integer
            Return CType(e, ListView.ListViewItemCollection).Count
        End Function

        Friend Shared Function GetListItemAt(e As Object, o As Integer) As Object
            Return CType(e, ListView.ListViewItemCollection)(o)
        End Function

        Friend Shared Sub AddListViewItem(e As Object, o As ListViewItem)
            CType(e, ListView.ListViewItemCollection).Add(o)
        End Sub

        Friend Shared Sub SetItemChecked(e As Object, o As Boolean)
            CType(e, ListViewItem).Checked = o
        End Sub

        Friend Shared Function IsItemChecked(e As Object) As Boolean
            Return CType(e, ListViewItem).Checked
        End Function

        Friend Shared Function GetSubItems(e As Object) As Object
            Return CType(e, ListViewItem).SubItems
        End Function

        Friend Shared Function GetSubItemAt(e As Object, o As Integer) As Object
            Return CType(e, ListViewItem.ListViewSubItemCollection)(o)
        End Function

        Friend Shared Function GetSubItemText(e As Object) As String
            Return CType(e, ListViewItem.ListViewSubItem).Text
        End Function

        Friend Shared Sub AddSubItem(e As Object, o As Object)
            CType(e, ListViewItem.ListViewSubItemCollection).Add(CStr(o))
        End Sub

        Friend Shared Function GetArrayUpperBound(e As Object, o As Integer) As Integer
            Return UBound(CType(e, Array), o)
        End Function

        Friend Shared Sub ProcessPendingEvents()
            Application.DoEvents()
        End Sub

        Friend Shared Function CombineValues(e As Object, o As Object, p As Object) As Object
            Return Global.DataAccess.DbQueries.LoadLookupResult(e, o, p)
        End Function

        Friend Shared Function MatchValues(e As Object, o As Object, p As Object) As Object
            Return Global.DataAccess.DbQueries.GetDataTableForRange(e, o, p)
        End Function

        Friend Shared Function CheckFlag(e As Object) As Boolean
            Return Global.DataAccess.DbQueries.HasRowsForQuery(e)
        End Function

        Friend Shared Function IsEmptyValue(e As Object) As Boolean
            Return Global.DataAccess.DbQueries.CheckRowExists(e)
        End Function

        Friend Shared Function HasContent(e As Object) As Boolean
            Return Global.DataAccess.DbQueries.HasRecord(e)
        End Function

        Friend Shared Function FetchItems(e As Object) As Object
            Return Global.DataAccess.DbQueries.GetDataTableSimple(e)
        End Function

        Friend Shared Function FindEntry(e As Object) As Object
            Return Global.DataAccess.DbQueries.GetDataTableSimple(e)
        End Function

        Friend Shared Function LongToText(e As Long) As String
            Return CStr(e)
        End Function

        Friend Shared Function DoubleToText(e As Double) As String
            Return CStr(e)
        End Function

        Friend Shared Function ShowDialogResult(e As Object) As DialogResult
            Return CType(e, Form).ShowDialog()
        End Function

        Friend Shared Function TrimText(e As String) As String
            Return Trim(e)
        End Function

        Friend Shared Function GetTextBoxText(e As Object) As String
            Return CType(e, Control).Text
        End Function

        Friend Shared Sub SetTextBoxText(e As Object, o As String)
            CType(e, Control).Text = o
        End Sub

        Friend Shared Function GetTextBox1(e As Object) As Object
            Return CType(e, MainForm).TextBox1
        End Function

        Friend Shared Function GetTextBox2(e As Object) As Object
            Return CType(e, MainForm).TextBox2
        End Function

        Friend Shared Function GetTextBox3(e As Object) As Object
            Return CType(e, MainForm).TextBox3
        End Function

        Friend Shared Sub InvokeOnControl(e As Object, o As EventHandler, p As Object())
            CType(e, Control).Invoke(o, New Object() {p(0), EventArgs.Empty})
        End Sub

        Friend Shared Sub HandleTableEvent(e As Object, o As DataTable, p As EventArgs)
            CType(e, MainForm).DataGridView1.DataSource = o
        End Sub

        Friend Shared Function GetCurrentCell(e As Object) As Object
            Return CType(e, DataGridView).CurrentCell
        End Function

        Friend Shared Function GetCellRowIndex(e As Object) As Long
            Return CType(e, DataGridViewCell).RowIndex
        End Function

        Friend Shared Function GetGridRows(e As Object) As Object
            Return CType(e, DataGridView).Rows
        End Function

        Friend Shared Function GetRowAt(e As Object, o As Integer) As Object
            Return CType(e, DataGridViewRowCollection)(o)
        End Function

        Friend Shared Function GetRowCells(e As Object) As Object
            Return CType(e, DataGridViewRow).Cells
        End Function

        Friend Shared Function GetCellAt(e As Object, o As Integer) As Object
            Return CType(e, DataGridViewCellCollection)(o)
        End Function

        Friend Shared Function GetCellValue(e As Object) As Object
            Return CType(e, DataGridViewCell).Value
        End Function

        Friend Shared Function ObjectToText(e As Object) As String
            Return CStr(e)
        End Function

        Friend Shared Sub CopyToClipboard(e As String)
            Clipboard.SetText(e)
        End Sub

        Friend Shared Function GetMouseButton(e As Object) As MouseButtons
            Return CType(e, DataGridViewCellMouseEventArgs).Button
        End Function

        Friend Shared Function GetCellMouseRow(e As Object) As Integer
            Return CType(e, DataGridViewCellMouseEventArgs).RowIndex
        End Function

        Friend Shared Function GetCellMouseColumn(e As Object) As Integer
            Return CType(e, DataGridViewCellMouseEventArgs).ColumnIndex
        End Function

        Friend Shared Sub ClearGridSelection(e As Object)
            CType(e, DataGridView).ClearSelection()
        End Sub

        Friend Shared Function GetCurrentRow(e As Object) As Object
            Return CType(e, DataGridView).CurrentRow
        End Function

        Friend Shared Sub SetRowSelected(e As Object, o As Boolean)
            CType(e, DataGridViewRow).Selected = o
        End Sub

        Friend Shared Sub SetCurrentCell(e As Object, o As Object)
            CType(e, DataGridView).CurrentCell = CType(o, DataGridViewCell)
        End Sub

    End Class
End Namespace
