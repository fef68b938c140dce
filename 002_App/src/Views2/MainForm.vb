Namespace Views2
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
    Partial Friend Class MainForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Released in Dispose only when it is not Nothing.
        ''' </summary>
        Private _pendingResource As Object
        Friend WithEvents _statusLabel As System.Windows.Forms.Label
        Friend WithEvents _resultsPanel As System.Windows.Forms.Panel
        Friend WithEvents _cancelButton As System.Windows.Forms.Button
        Friend WithEvents _stopButton As System.Windows.Forms.Button
        Friend WithEvents _searchButton As System.Windows.Forms.Button
        Friend WithEvents _pathTextBox As System.Windows.Forms.TextBox
        Friend WithEvents _pathLabel As System.Windows.Forms.Label
        Friend WithEvents _keywordTextBox As System.Windows.Forms.TextBox
        Friend WithEvents _editContextMenu As System.Windows.Forms.ContextMenuStrip
        Friend WithEvents _cutMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents _copyMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents _pasteMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents _selectAllMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents _deleteEditMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents _filterComboBox As System.Windows.Forms.ComboBox
        Friend WithEvents _countLabel As System.Windows.Forms.Label
        Friend WithEvents _keywordLabel As System.Windows.Forms.Label
        Friend WithEvents _pauseButton As System.Windows.Forms.Button
        Friend WithEvents _browseButton As System.Windows.Forms.Button
        Friend WithEvents _exportButton As System.Windows.Forms.Button
        Friend WithEvents _openButton As System.Windows.Forms.Button
        Friend WithEvents _elapsedLabel As System.Windows.Forms.Label
        Friend WithEvents _detailPanel As System.Windows.Forms.Panel
        Friend WithEvents _searchWorker As System.ComponentModel.BackgroundWorker
        Friend WithEvents _deleteMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents _indexWorker As System.ComponentModel.BackgroundWorker
        Friend WithEvents _exportWorker As System.ComponentModel.BackgroundWorker
        Friend WithEvents _resultsContextMenu As System.Windows.Forms.ContextMenuStrip
        Friend WithEvents _deleteWorker As System.ComponentModel.BackgroundWorker
        Friend WithEvents _toolTip As System.Windows.Forms.ToolTip
        Friend WithEvents _toolbarPanel As System.Windows.Forms.Panel
        Friend WithEvents _resultsListView As System.Windows.Forms.ListView
        Friend WithEvents _pathColumn As System.Windows.Forms.ColumnHeader
        Friend WithEvents _sizeTextBox As System.Windows.Forms.TextBox
        Friend WithEvents _footerPanel As System.Windows.Forms.Panel
        Friend WithEvents _progressBar As Utilities2.ProgressIndicator
        Friend WithEvents _detailsGrid As System.Windows.Forms.DataGridView
        Private _cachedValue As Object
        Private _hasPendingRows As Boolean
        Private _defaultValue As Object = ""
        Private _bytesScanned As Long

        ''' <summary>
        ''' The WithEvents control fields stay Nothing until InitializeComponent has run, so nothing
        ''' may touch them before that call.
        ''' </summary>
        Public Sub New()

            ' 此调用是设计器所必需的。
            InitializeComponent()

        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            ' Finally makes sure the base form still releases its controls and handle even if
            ' disposing the pending resource throws.
            Try
                ' When disposing is False the call comes from the finalizer, so the managed
                ' pending resource is left alone and only the base cleanup runs.
                If disposing AndAlso _pendingResource IsNot Nothing Then
                    ' Because the field is typed Object, this Dispose call is bound at run time,
                    ' so the field must hold Nothing or an object that has a Dispose member, or
                    ' this line throws.
                    _pendingResource.Dispose()
                End If
            Finally
                MyBase.Dispose(disposing)
            End Try
        End Sub

    End Class
End Namespace
