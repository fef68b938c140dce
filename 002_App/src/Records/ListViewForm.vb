Namespace Records
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class ListViewForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared by every instance; weak references let closed forms be collected even while they are
    ''' listed here.
    ''' </summary>
    Private Shared _weakReferences As New System.Collections.Generic.List(Of WeakReference)
    ''' <summary>
    ''' Holds the Container that InitializeComponent creates first. Both context menus are
    ''' constructed with it, so disposing it also disposes them.
    ''' </summary>
    Private _resource As Object
    ''' <summary>
    ''' Attached to DataGridView1. Its single item runs LoadDetails when clicked.
    ''' </summary>
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 查看详细信息ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker3 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker4 As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Shared by TextBox1 and TextBox2. Its five clickable items route to OnCutClick, OnCopyClick,
    ''' OnPasteClick, OnSelectAllClick and OnDeleteClick, and their texts are read through
    ''' GetStringResource.
    ''' </summary>
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 剪切ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 复制ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 粘贴ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 全选ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 删除ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Runs OnListRowsWork off the UI thread and reports back through OnRowsLoaded.
    ''' BackgroundWorker2 pairs OnLoadRowsWork with OnWorkerCompleted in the same way.
    ''' </summary>
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Starts hidden, and it is the only control added to the form without a Dock setting.
    ''' </summary>
    Friend WithEvents MyProgress1 As Utilities2.ProgressIndicator
    ''' <summary>
    ''' Read-only and without the new-row line, so users can neither edit cells nor append rows
    ''' here.
    ''' </summary>
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Private _selectedItem As Object
    Private _currentFilter As Object
    Private _rowData As Object
    Private _isBusy As Boolean
    Private _lastResult As Object

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        ' Registered before InitializeComponent, so the instance is tracked even if control setup
        ' throws.
        TrackReference(Me)
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Records one weak entry per constructed form. The list starts with capacity 0, so the first
    ''' call already takes the compaction branch: it finds nothing, leaves an empty list, and then
    ''' adds the first entry.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Shared Sub TrackReference(value As Object)
        ' Locked because all instances share one list, and forms may be constructed on different
        ' threads.
        SyncLock _weakReferences
            ' Compaction runs only when the list is full, so dead entries are purged before Add
            ' would grow the buffer.
            If _weakReferences.Count = _weakReferences.Capacity Then
                ' Write position for the next live entry; every slot before it holds a live
                ' reference.
                Dim index As Integer = 0
                Dim lastIndex As Integer = _weakReferences.Count - 1
                ' Moves each live reference down to the next free slot, keeping order; index ends
                ' equal to the live count.
                For i As Integer = 0 To lastIndex
                    Dim reference As WeakReference = _weakReferences(i)
                    ' IsAlive turns False once the form has been collected, so its slot can be
                    ' overwritten by a later live entry.
                    If reference.IsAlive Then
                        ' Until the first dead entry is met, i and index stay equal, so no copy is
                        ' needed.
                        If i <> index Then
                            _weakReferences(index) = _weakReferences(i)
                        End If
                        index += 1
                    End If
                Next
                ' Drops the tail past the live entries, e.g. 8 entries with 3 alive leave 3.
                _weakReferences.RemoveRange(index, _weakReferences.Count - index)
                ' Shrinks capacity to the live count, so the next Add grows it again (3 becomes 6)
                ' and compaction recurs after a few more forms.
                _weakReferences.Capacity = _weakReferences.Count
            End If
            ' The WeakReference does not keep the form alive, so being tracked here never delays
            ' its collection.
            _weakReferences.Add(New WeakReference(value))
        End SyncLock
    End Sub

    ''' <summary>
    ''' Reached with disposing True from the form's public Dispose, and with False from
    ''' finalization.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(disposing As Boolean)
        Try
            ' Only an explicit Dispose releases _resource; a finalizer call with disposing False
            ' leaves it alone.
            If disposing AndAlso _resource IsNot Nothing Then
                ' Late-bound because _resource is typed Object. At run time it is the Container,
                ' whose Dispose disposes every component added to it, including both context
                ' menus.
                _resource.Dispose()
            End If
        Finally
            ' In Finally so base disposal still runs if disposing _resource throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private Sub InitializeComponent()
        Me._resource = New System.ComponentModel.Container()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me._resource)
        Me.查看详细信息ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me._resource)
        Me.剪切ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.复制ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.粘贴ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.全选ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.删除ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.MyProgress1 = New Utilities2.ProgressIndicator()
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.查看详细信息ToolStripMenuItem})
        Me.查看详细信息ToolStripMenuItem.Name = "查看详细信息ToolStripMenuItem"
        Me.查看详细信息ToolStripMenuItem.Text = "查看详细信息"
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.剪切ToolStripMenuItem1, Me.复制ToolStripMenuItem1, Me.粘贴ToolStripMenuItem1, Me.ToolStripSeparator1, Me.全选ToolStripMenuItem1, Me.删除ToolStripMenuItem1})
        Me.剪切ToolStripMenuItem1.Text = CStr(GetStringResource(23426))
        Me.复制ToolStripMenuItem1.Text = CStr(GetStringResource(8580))
        Me.粘贴ToolStripMenuItem1.Text = CStr(GetStringResource(8532))
        Me.全选ToolStripMenuItem1.Text = CStr(GetStringResource(23608))
        Me.删除ToolStripMenuItem1.Text = CStr(GetStringResource(11082))
        Me.DateTimePicker1.Location = New System.Drawing.Point(8, 8)
        Me.DateTimePicker1.Size = New System.Drawing.Size(130, 21)
        Me.DateTimePicker2.Location = New System.Drawing.Point(144, 8)
        Me.DateTimePicker2.Size = New System.Drawing.Size(130, 21)
        Me.TextBox1.ContextMenuStrip = Me.ContextMenuStrip2
        Me.TextBox1.Location = New System.Drawing.Point(280, 8)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(150, 21)
        Me.Button1.Location = New System.Drawing.Point(440, 6)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 25)
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.DateTimePicker1, Me.DateTimePicker2, Me.TextBox1, Me.Button1})
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Size = New System.Drawing.Size(800, 38)
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.FullRowSelect = True
        Me.ListView1.Name = "ListView1"
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.Panel2.Controls.Add(Me.ListView1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Size = New System.Drawing.Size(300, 400)
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Left
        Me.TextBox2.ContextMenuStrip = Me.ContextMenuStrip2
        Me.TextBox2.Location = New System.Drawing.Point(8, 6)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(200, 21)
        Me.Button3.Location = New System.Drawing.Point(216, 4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(80, 25)
        Me.Panel3.Controls.AddRange(New System.Windows.Forms.Control() {Me.TextBox2, Me.Button3})
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Size = New System.Drawing.Size(500, 34)
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.MyProgress1.Size = New System.Drawing.Size(320, 90)
        Me.MyProgress1.Visible = False
        Me.ClientSize = New System.Drawing.Size(800, 500)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.MyProgress1)
        Me.Name = "ListViewForm"
        AddHandler Me.TextBox1.KeyPress, AddressOf Me.OnListKeyPress
        AddHandler Me.BackgroundWorker1.DoWork, AddressOf Me.OnListRowsWork
        AddHandler Me.BackgroundWorker1.RunWorkerCompleted, AddressOf Me.OnRowsLoaded
        AddHandler Me.TextBox2.KeyPress, AddressOf Me.OnSearchKeyPress
        AddHandler Me.Button3.Click, AddressOf Me.OnContextMenuOpening
        AddHandler Me.BackgroundWorker2.DoWork, AddressOf Me.OnLoadRowsWork
        AddHandler Me.BackgroundWorker2.RunWorkerCompleted, AddressOf Me.OnWorkerCompleted
        AddHandler Me.Button1.Click, AddressOf Me.OnFormLoad
        AddHandler Me.查看详细信息ToolStripMenuItem.Click, AddressOf Me.LoadDetails
        AddHandler Me.剪切ToolStripMenuItem1.Click, AddressOf Me.OnCutClick
        AddHandler Me.复制ToolStripMenuItem1.Click, AddressOf Me.OnCopyClick
        AddHandler Me.粘贴ToolStripMenuItem1.Click, AddressOf Me.OnPasteClick
        AddHandler Me.全选ToolStripMenuItem1.Click, AddressOf Me.OnSelectAllClick
        AddHandler Me.删除ToolStripMenuItem1.Click, AddressOf Me.OnDeleteClick
    End Sub

End Class
End Namespace
