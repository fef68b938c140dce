Namespace Records
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class ListViewForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared by every instance; weak references let closed forms be collected even while they are
    ''' listed here.
    ''' </summary>
    Private Shared _weakReferences As New System.Collections.Generic.List(Of WeakReference)
    Private _resource As Object
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 查看详细信息ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker3 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker4 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 剪切ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 复制ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 粘贴ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 全选ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 删除ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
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
    Friend WithEvents MyProgress1 As Utilities2.ProgressIndicator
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

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Shared Sub TrackReference(value As Object)
        ' Locked because all instances share one list, and forms may be constructed on different
        ' threads.
        SyncLock _weakReferences
            ' Compaction runs only when the list is full, so dead entries are purged before Add
            ' would grow the buffer.
            If _weakReferences.Count = _weakReferences.Capacity Then
                Dim index As Integer = 0
                Dim lastIndex As Integer = _weakReferences.Count - 1
                ' Moves each live reference down to the next free slot, keeping order; index ends
                ' equal to the live count.
                For i As Integer = 0 To lastIndex
                    Dim reference As WeakReference = _weakReferences(i)
                    If reference.IsAlive Then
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
            _weakReferences.Add(New WeakReference(value))
        End SyncLock
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(disposing As Boolean)
        Try
            ' Only an explicit Dispose releases _resource; a finalizer call with disposing False
            ' leaves it alone.
            If disposing AndAlso _resource IsNot Nothing Then
                _resource.Dispose()
            End If
        Finally
            ' In Finally so base disposal still runs if disposing _resource throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
