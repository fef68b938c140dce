Namespace App.DataEntry
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class ReportForm
    Inherits System.Windows.Forms.Form

#Region "基础设置区"
    'Windows 窗体设计器所必需的
    Private _disposableResource As Object

    ''' <summary>
    ''' Handlers declared with Handles follow these WithEvents fields, so assigning a new control
    ''' detaches the old one and attaches the new one.
    ''' </summary>
    Friend WithEvents _splitterList As System.Windows.Forms.Splitter
    Friend WithEvents _contextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _cutMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _copyMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _pasteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _menuSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _selectAllMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _deleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' DoWork for these workers runs on a thread-pool thread. It must not touch controls; the
    ''' ProgressChanged and RunWorkerCompleted handlers run on the UI thread when the worker is
    ''' started from it.
    ''' </summary>
    Friend WithEvents _exportWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents _importWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents _printWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents _detailPanel As System.Windows.Forms.Panel
    Friend WithEvents _captionLabel10 As System.Windows.Forms.Label
    Friend WithEvents _captionLabel7 As System.Windows.Forms.Label
    Friend WithEvents _captionLabel5 As System.Windows.Forms.Label
    Friend WithEvents _captionLabel3 As System.Windows.Forms.Label
    Friend WithEvents _captionLabel1 As System.Windows.Forms.Label
    Friend WithEvents _listColumn5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents _listColumn1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents _listColumn4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents _listColumn3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents _listColumn2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents _recordListView As System.Windows.Forms.ListView
    Friend WithEvents _filterPanel As System.Windows.Forms.Panel
    Friend WithEvents _inputTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents _searchWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents _loadWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents _toolbarPanel As System.Windows.Forms.Panel
    Friend WithEvents _inputTextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents _captionLabel11 As System.Windows.Forms.Label
    Friend WithEvents _actionButton6 As System.Windows.Forms.Button
    Friend WithEvents _actionButton5 As System.Windows.Forms.Button
    Friend WithEvents _actionButton4 As System.Windows.Forms.Button
    Friend WithEvents _inputTextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents _captionLabel27 As System.Windows.Forms.Label
    Friend WithEvents _inputTextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents _captionLabel26 As System.Windows.Forms.Label
    Friend WithEvents _inputTextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents _captionLabel25 As System.Windows.Forms.Label
    Friend WithEvents _inputTextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents _captionLabel24 As System.Windows.Forms.Label
    Friend WithEvents _inputTextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents _captionLabel23 As System.Windows.Forms.Label
    Friend WithEvents _captionLabel22 As System.Windows.Forms.Label
    Friend WithEvents _datePicker4 As System.Windows.Forms.DateTimePicker
    Friend WithEvents _inputTextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents _captionLabel21 As System.Windows.Forms.Label
    Friend WithEvents _inputTextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents _captionLabel20 As System.Windows.Forms.Label
    Friend WithEvents _captionLabel19 As System.Windows.Forms.Label
    Friend WithEvents _datePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents _inputTextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents _captionLabel18 As System.Windows.Forms.Label
    Friend WithEvents _inputTextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents _captionLabel17 As System.Windows.Forms.Label
    Friend WithEvents _inputTextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents _captionLabel16 As System.Windows.Forms.Label
    Friend WithEvents _inputTextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents _captionLabel15 As System.Windows.Forms.Label
    Friend WithEvents _actionButton3 As System.Windows.Forms.Button
    Friend WithEvents _actionButton2 As System.Windows.Forms.Button
    Friend WithEvents _captionLabel8 As System.Windows.Forms.Label
    Friend WithEvents _captionLabel9 As System.Windows.Forms.Label
    Friend WithEvents _captionLabel6 As System.Windows.Forms.Label
    Friend WithEvents _actionButton1 As System.Windows.Forms.Button
    Friend WithEvents _datePicker3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents _datePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents _splitter2Field As System.Windows.Forms.Splitter
    Friend WithEvents _panel5Field As System.Windows.Forms.Panel
    Friend WithEvents _captionLabel4 As System.Windows.Forms.Label
    Friend WithEvents _captionLabel2 As System.Windows.Forms.Label
    Friend WithEvents _listPanel As System.Windows.Forms.Panel
    Friend WithEvents _dataGridView1Field As System.Windows.Forms.DataGridView
    Friend WithEvents _myProgress1Field As Utilities2.ProgressIndicator

    Private _items As Object
    Private _hasPendingRows As Boolean
    Private _cachedRecords As Object
    Private _activeFilter As Object
    Private _sortOrder As Object
    Private _isDirty As Boolean = False
    ''' <summary>
    ''' This starts as a fresh record rather than Nothing, so it is never Nothing before its first
    ''' assignment.
    ''' </summary>
    Private _currentRecord As Object = New App.Timing.TimestampRecord()
    ''' <summary>
    ''' This starts True, while _isDirty starts False.
    ''' </summary>
    Private _isCanceled As Boolean = True

    ''' <summary>
    ''' None of the control fields above has an initializer. Any code that uses the controls belongs
    ''' after InitializeComponent.
    ''' </summary>
    Public Sub New()

        '此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The debugger steps over this method instead of stopping inside it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The resource is released only on an explicit Dispose call; when disposing is False,
            ' this object must not be touched.
            Dim tt As Boolean = disposing AndAlso _disposableResource IsNot Nothing
            If tt = True Then
                ' The field is typed Object, so this call is resolved at run time and needs Option
                ' Strict Off.
                _disposableResource.Dispose()
            End If
        Finally
            ' This runs in Finally so the form's own handles are released even if the call above
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

#End Region

End Class
End Namespace
