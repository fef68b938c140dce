' Main form that builds a three-area layout in InitializeComponent: a left panel with a text box
' docked above a single-column list, a top panel of labels, combo boxes and buttons, and a fill
' panel holding a read-only grid with a progress indicator hidden at start. Event handlers are
' attached only after layout resumes, which connects four background workers to their DoWork and
' completion handlers. Button6 runs OpenFileAndImport, which shows a modal import form for the
' chosen file and then starts a background worker if that worker is idle.
Namespace App.Forms5
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stops early if the dialog is cancelled or returns no file name; otherwise the worker starts
    ''' only after the import form has closed, because ShowDialog blocks until then.
    ''' </summary>
    Private Sub OpenFileAndImport(sender As Object, e As EventArgs)
        Using dialog As New OpenFileDialog()
        ' The filter string comes from a numeric resource lookup, and FilterIndex is 1-based, so 2
        ' preselects the second description/pattern pair.
        dialog.Filter = CStr(Localization3.ResourceLookup.GetString(51382))
        dialog.FilterIndex = 2
        dialog.RestoreDirectory = True
        Dim confirmed As Boolean = dialog.ShowDialog() = DialogResult.OK
        If Not confirmed Then
            Return
        End If
        Dim hasFile As Boolean = dialog.FileName <> ""
        If hasFile Then
            ' Dispose is called explicitly because a form shown with ShowDialog is hidden, not
            ' disposed, when it closes.
            Dim importForm As New ZallanorUi.MainForm(dialog.FileName)
            importForm.ShowDialog()
            importForm.Dispose()
            ' Both flags are set on each import, before the start below, so the worker can report
            ' progress and accept cancellation.
            CType(GetHiddenValue(Me), System.ComponentModel.BackgroundWorker).WorkerReportsProgress = True
            CType(GetHiddenValue(Me), System.ComponentModel.BackgroundWorker).WorkerSupportsCancellation = True
            ' RunWorkerAsync throws if the worker is already running, so a second import during a
            ' run leaves the current run going instead of starting another.
            Dim isIdle As Boolean = Not CType(GetHiddenValue(Me), System.ComponentModel.BackgroundWorker).IsBusy
            If isIdle Then
                CType(GetHiddenValue(Me), System.ComponentModel.BackgroundWorker).RunWorkerAsync()
            End If
        End If
        End Using
    End Sub

    ''' <summary>
    ''' The two context menus and the tooltip are created with this container, so they can be
    ''' disposed together with it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.剪切ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.复制ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.粘贴ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.全选ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.删除ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.删除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.导出方案ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker3 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker4 = New System.ComponentModel.BackgroundWorker()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboBox7 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ComboBox8 = New System.Windows.Forms.ComboBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.MyProgress1 = New Utilities2.ProgressIndicator()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.剪切ToolStripMenuItem1, Me.复制ToolStripMenuItem1, Me.粘贴ToolStripMenuItem1, Me.ToolStripSeparator1, Me.全选ToolStripMenuItem1, Me.删除ToolStripMenuItem1})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.剪切ToolStripMenuItem1.Name = "剪切ToolStripMenuItem1"
        Me.剪切ToolStripMenuItem1.Text = "剪切"
        Me.复制ToolStripMenuItem1.Name = "复制ToolStripMenuItem1"
        Me.复制ToolStripMenuItem1.Text = "复制"
        Me.粘贴ToolStripMenuItem1.Name = "粘贴ToolStripMenuItem1"
        Me.粘贴ToolStripMenuItem1.Text = "粘贴"
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.全选ToolStripMenuItem1.Name = "全选ToolStripMenuItem1"
        Me.全选ToolStripMenuItem1.Text = "全选"
        Me.删除ToolStripMenuItem1.Name = "删除ToolStripMenuItem1"
        Me.删除ToolStripMenuItem1.Text = "删除"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.删除ToolStripMenuItem, Me.ToolStripSeparator2, Me.导出方案ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.删除ToolStripMenuItem.Name = "删除ToolStripMenuItem"
        Me.删除ToolStripMenuItem.Text = "删除"
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.导出方案ToolStripMenuItem.Name = "导出方案ToolStripMenuItem"
        Me.导出方案ToolStripMenuItem.Text = "导出方案"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Name = "Panel1"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.ListView1)
        Me.Panel3.Controls.Add(Me.TextBox2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(200, 600)
        '
        'TextBox2
        '
        Me.TextBox2.ContextMenuStrip = Me.ContextMenuStrip2
        Me.TextBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextBox2.Name = "TextBox2"
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.ListView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HideSelection = False
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.ColumnHeader1.Width = 180
        '
        'Panel2
        '
        Me.Panel2.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label2, Me.TextBox1, Me.Label1, Me.ComboBox1, Me.Label3, Me.ComboBox2, Me.Label5, Me.ComboBox3, Me.Label6, Me.ComboBox7, Me.Label7, Me.ComboBox4, Me.Label8, Me.ComboBox5, Me.Label9, Me.ComboBox6, Me.Label10, Me.ComboBox8, Me.Button1, Me.Button2, Me.Button3, Me.Button5, Me.Button4, Me.Button6, Me.Label11, Me.Label4})
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(800, 120)
        Me.Label2.Location = New System.Drawing.Point(6, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 20)
        Me.Label2.Text = "Label2"
        Me.TextBox1.ContextMenuStrip = Me.ContextMenuStrip2
        Me.TextBox1.Location = New System.Drawing.Point(70, 8)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(110, 21)
        Me.Label1.Location = New System.Drawing.Point(190, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 20)
        Me.Label1.Text = "Label1"
        Me.ComboBox1.Location = New System.Drawing.Point(254, 8)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(110, 20)
        Me.Label3.Location = New System.Drawing.Point(374, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 20)
        Me.Label3.Text = "Label3"
        Me.ComboBox2.Location = New System.Drawing.Point(438, 8)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(110, 20)
        Me.Label5.Location = New System.Drawing.Point(558, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 20)
        Me.Label5.Text = "Label5"
        Me.ComboBox3.Location = New System.Drawing.Point(622, 8)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(110, 20)
        Me.Label6.Location = New System.Drawing.Point(6, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 20)
        Me.Label6.Text = "Label6"
        Me.ComboBox7.Location = New System.Drawing.Point(70, 38)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(110, 20)
        Me.Label7.Location = New System.Drawing.Point(190, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 20)
        Me.Label7.Text = "Label7"
        Me.ComboBox4.Location = New System.Drawing.Point(254, 38)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(110, 20)
        Me.Label8.Location = New System.Drawing.Point(374, 40)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 20)
        Me.Label8.Text = "Label8"
        Me.ComboBox5.Location = New System.Drawing.Point(438, 38)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(110, 20)
        Me.Label9.Location = New System.Drawing.Point(558, 40)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 20)
        Me.Label9.Text = "Label9"
        Me.ComboBox6.Location = New System.Drawing.Point(622, 38)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(110, 20)
        Me.Label10.Location = New System.Drawing.Point(6, 70)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(60, 20)
        Me.Label10.Text = "Label10"
        Me.ComboBox8.Location = New System.Drawing.Point(70, 68)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Size = New System.Drawing.Size(110, 20)
        Me.Button1.Location = New System.Drawing.Point(190, 66)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.Text = "Button1"
        Me.Button2.Location = New System.Drawing.Point(270, 66)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.Text = "Button2"
        Me.Button3.Location = New System.Drawing.Point(350, 66)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.Text = "Button3"
        Me.Button5.Location = New System.Drawing.Point(430, 66)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(75, 23)
        Me.Button5.Text = "Button5"
        Me.Button4.Location = New System.Drawing.Point(510, 66)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 23)
        Me.Button4.Text = "Button4"
        Me.Button6.Location = New System.Drawing.Point(590, 66)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(75, 23)
        Me.Button6.Text = "Button6"
        Me.Label11.Location = New System.Drawing.Point(6, 98)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(60, 20)
        Me.Label11.Text = "Label11"
        Me.Label4.Location = New System.Drawing.Point(70, 98)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 20)
        Me.Label4.Text = "0"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.MyProgress1)
        Me.Panel5.Controls.Add(Me.DataGridView1)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Name = "Panel5"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'MyProgress1
        '
        Me.MyProgress1.Name = "MyProgress1"
        Me.MyProgress1.Size = New System.Drawing.Size(300, 60)
        Me.MyProgress1.Visible = False
        '
        'MainForm
        '
        Me.ClientSize = New System.Drawing.Size(1000, 600)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "MainForm"
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        AddHandler Me.Load, AddressOf Me.HandleFormLoad
        AddHandler Me.FormClosing, AddressOf Me.HandleFormClosing
        AddHandler Me.TextBox2.KeyPress, AddressOf Me.HandleKeyPress
        AddHandler Me.ListView1.MouseClick, AddressOf Me.HandleMouseDown
        AddHandler Me.DataGridView1.MouseUp, AddressOf Me.OnGridMouseDown
        AddHandler Me.Button1.Click, AddressOf Me.OnSaveRecord
        AddHandler Me.Button2.Click, AddressOf Me.OnLoadPage
        AddHandler Me.Button3.Click, AddressOf Me.OnBuildRecord
        AddHandler Me.Button4.Click, AddressOf Me.OnProcessRecords
        AddHandler Me.Button6.Click, AddressOf Me.OpenFileAndImport
        AddHandler Me.删除ToolStripMenuItem.Click, AddressOf Me.OnValidateInput
        AddHandler Me.导出方案ToolStripMenuItem.Click, AddressOf Me.RunValidation
        AddHandler Me.剪切ToolStripMenuItem1.Click, AddressOf Me.OpenFileMenu
        AddHandler Me.复制ToolStripMenuItem1.Click, AddressOf Me.OpenEditMenu
        AddHandler Me.粘贴ToolStripMenuItem1.Click, AddressOf Me.OpenViewMenu
        AddHandler Me.全选ToolStripMenuItem1.Click, AddressOf Me.OpenToolsMenu
        AddHandler Me.删除ToolStripMenuItem1.Click, AddressOf Me.OpenHelpMenu
        AddHandler Me.ComboBox3.DropDownClosed, AddressOf Me.EnableNameAutoComplete
        AddHandler Me.ComboBox6.DropDownClosed, AddressOf Me.EnableCodeAutoComplete
        AddHandler Me.ComboBox4.DropDownClosed, AddressOf Me.EnableCityAutoComplete
        AddHandler Me.ComboBox8.DropDown, AddressOf Me.ResetAutoComplete
        AddHandler Me.ComboBox8.DropDownClosed, AddressOf Me.EnableTitleAutoComplete
        AddHandler Me.BackgroundWorker1.DoWork, AddressOf Me.LoadSchemeList
        AddHandler Me.BackgroundWorker1.RunWorkerCompleted, AddressOf Me.FillListView
        AddHandler Me.BackgroundWorker2.DoWork, AddressOf Me.RunBackgroundLoad
        AddHandler Me.BackgroundWorker2.RunWorkerCompleted, AddressOf Me.HandleWorkCompleted
        AddHandler Me.BackgroundWorker3.DoWork, AddressOf Me.SearchSchemeList
        AddHandler Me.BackgroundWorker3.RunWorkerCompleted, AddressOf Me.FillListViewFromResult
        AddHandler Me.BackgroundWorker4.DoWork, AddressOf Me.RunSearchWork
        AddHandler Me.BackgroundWorker4.RunWorkerCompleted, AddressOf Me.HandleSearchCompleted
    End Sub

    Private WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    ''' <summary>
    ''' The five context-menu items each go to their own handler, attached at the end of
    ''' InitializeComponent.
    ''' </summary>
    Friend WithEvents 剪切ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 复制ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 粘贴ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 全选ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 删除ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Private WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Private WithEvents 删除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents 导出方案ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
    Private WithEvents BackgroundWorker3 As System.ComponentModel.BackgroundWorker
    Private WithEvents BackgroundWorker4 As System.ComponentModel.BackgroundWorker
    Private WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Private WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Private WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Private WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Private WithEvents Panel1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Set to single, full-row selection, with one 180-pixel column, and ContextMenuStrip1 as its
    ''' context menu.
    ''' </summary>
    Private WithEvents ListView1 As System.Windows.Forms.ListView
    Private WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' Docked above ListView1 inside Panel3; its key presses go to HandleKeyPress.
    ''' </summary>
    Private WithEvents TextBox2 As System.Windows.Forms.TextBox
    Private WithEvents Panel2 As System.Windows.Forms.Panel
    Private WithEvents Button6 As System.Windows.Forms.Button
    Private WithEvents Button1 As System.Windows.Forms.Button
    ''' <summary>
    ''' Gets two handlers: ResetAutoComplete when the list opens and EnableTitleAutoComplete when it
    ''' closes.
    ''' </summary>
    Private WithEvents ComboBox8 As System.Windows.Forms.ComboBox
    Private WithEvents Label8 As System.Windows.Forms.Label
    Private WithEvents Label7 As System.Windows.Forms.Label
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Private WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Private WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Private WithEvents Label10 As System.Windows.Forms.Label
    Private WithEvents ComboBox7 As System.Windows.Forms.ComboBox
    Private WithEvents Label9 As System.Windows.Forms.Label
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents Button4 As System.Windows.Forms.Button
    Private WithEvents Button2 As System.Windows.Forms.Button
    Private WithEvents Button3 As System.Windows.Forms.Button
    Private WithEvents Button5 As System.Windows.Forms.Button
    Private WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents TextBox1 As System.Windows.Forms.TextBox
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents Panel5 As System.Windows.Forms.Panel
    Private WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' Starts hidden, and shares Panel5 with the grid that fills the panel.
    ''' </summary>
    Private WithEvents MyProgress1 As Utilities2.ProgressIndicator
End Class
End Namespace
