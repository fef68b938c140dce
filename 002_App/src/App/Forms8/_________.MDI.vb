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
