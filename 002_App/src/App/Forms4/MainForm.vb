Imports System.ComponentModel
Imports System.Data.OleDb

Namespace App.Forms4
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    Private _resource As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods handle these controls' events through Handles clauses. Assigning a
    ''' different object to a field moves those handlers to that object.
    ''' </summary>
    Friend WithEvents _resultGrid As System.Windows.Forms.DataGridView
    Friend WithEvents _buttonPanel As System.Windows.Forms.Panel
    Friend WithEvents _fileCountLabel As System.Windows.Forms.Label
    Friend WithEvents _pathLabel As System.Windows.Forms.Label
    Friend WithEvents _inputPanel As System.Windows.Forms.Panel
    Friend WithEvents _searchBox As System.Windows.Forms.TextBox
    Friend WithEvents _gridContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _cutMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _copyMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _pasteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _menuSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _selectAllMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _deleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _sourceComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _outputBox As System.Windows.Forms.TextBox
    Friend WithEvents _optionsPanel As System.Windows.Forms.Panel
    Friend WithEvents _titleLabel As System.Windows.Forms.Label
    Friend WithEvents _formatComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _urlBox As System.Windows.Forms.TextBox
    Friend WithEvents _urlLabel As System.Windows.Forms.Label
    Friend WithEvents _userBox As System.Windows.Forms.TextBox
    Friend WithEvents _sourceLabel As System.Windows.Forms.Label
    Friend WithEvents _userLabel As System.Windows.Forms.Label
    Friend WithEvents _portLabel As System.Windows.Forms.Label
    Friend WithEvents _portBox As System.Windows.Forms.TextBox
    Friend WithEvents _hostLabel As System.Windows.Forms.Label
    Friend WithEvents _hostBox As System.Windows.Forms.TextBox
    Friend WithEvents _toolTip As System.Windows.Forms.ToolTip
    Friend WithEvents _timeoutLabel As System.Windows.Forms.Label
    Friend WithEvents _timeoutBox As System.Windows.Forms.TextBox
    Friend WithEvents _keyLabel As System.Windows.Forms.Label
    Friend WithEvents _statusLabel As System.Windows.Forms.Label
    Friend WithEvents _cancelButton As System.Windows.Forms.Button
    Friend WithEvents _stopButton As System.Windows.Forms.Button
    Friend WithEvents _startButton As System.Windows.Forms.Button
    Friend WithEvents _clearButton As System.Windows.Forms.Button
    Friend WithEvents _browseButton As System.Windows.Forms.Button
    Friend WithEvents _saveButton As System.Windows.Forms.Button
    Friend WithEvents _refreshButton As System.Windows.Forms.Button
    Friend WithEvents _exportWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents _scanWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents _keyBox As System.Windows.Forms.TextBox
    Friend WithEvents _loadWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents _fetchWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents _deleteMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _contextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _columnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents _itemList As System.Windows.Forms.ListView
    Friend WithEvents _listPanel As System.Windows.Forms.Panel
    Friend WithEvents _progress As Utilities2.ProgressIndicator

    Private _pendingState As Object
    Private _hasMore As Boolean
    Private _cachedValue As Object = ""
    Private _elapsedTicks As Long

    ''' <summary>
    ''' InitializeComponent must run before any control field is used, because until then every
    ''' field is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Just My Code debugging treats this method as non-user code and steps over it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are released only on an explicit Dispose call. On the finalizer
            ' path disposing is False, and other managed objects may already have been finalized.
            If disposing Then
                ' The container can be Nothing when no component was ever registered with it, so
                ' it is checked before use.
                If Not (_resource Is Nothing) Then
                    ' Disposing the container releases every component that was added to it.
                    _resource.Dispose()
                End If
            End If
        Finally
            ' This runs in Finally so the base form still releases its window handle and child
            ' controls even if disposing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
