Namespace App.DataImport
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class EditorForm
    Inherits System.Windows.Forms.Form

    Private _components As Object

    Friend WithEvents HeaderPanel As System.Windows.Forms.Panel

    Friend WithEvents SaveLink As System.Windows.Forms.LinkLabel

    Friend WithEvents ReloadLink As System.Windows.Forms.LinkLabel

    Friend WithEvents OpenLink As System.Windows.Forms.LinkLabel

    Friend WithEvents MainSplitter As System.Windows.Forms.Splitter

    Friend WithEvents SearchTextBox As System.Windows.Forms.TextBox

    Friend WithEvents ItemContextMenu As System.Windows.Forms.ContextMenuStrip

    Friend WithEvents CutMenuItem As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents CopyMenuItem As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents PasteMenuItem As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents ContextSeparator As System.Windows.Forms.ToolStripSeparator

    Friend WithEvents SelectAllMenuItem As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents DeleteMenuItem As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents LoadWorker As System.ComponentModel.BackgroundWorker

    Friend WithEvents ItemListView As System.Windows.Forms.ListView

    Friend WithEvents PathColumn As System.Windows.Forms.ColumnHeader

    Friend WithEvents SizeColumn As System.Windows.Forms.ColumnHeader

    Friend WithEvents DateColumn As System.Windows.Forms.ColumnHeader

    Friend WithEvents TypeColumn As System.Windows.Forms.ColumnHeader

    Friend WithEvents NameColumn As System.Windows.Forms.ColumnHeader

    Friend WithEvents ExportWorker As System.ComponentModel.BackgroundWorker

    Friend WithEvents _backgroundWorkerThird As System.ComponentModel.BackgroundWorker

    Friend WithEvents _toolbarPanel As System.Windows.Forms.Panel

    Friend WithEvents _browseButton As System.Windows.Forms.Button

    Friend WithEvents _dateRangeLabel As System.Windows.Forms.Label

    Friend WithEvents _statusLabel As System.Windows.Forms.Label

    Friend WithEvents _searchButton As System.Windows.Forms.Button

    Friend WithEvents _endDatePicker As System.Windows.Forms.DateTimePicker

    Friend WithEvents _startDatePicker As System.Windows.Forms.DateTimePicker

    Friend WithEvents _detailPanel As System.Windows.Forms.Panel

    Friend WithEvents _pathLabel As System.Windows.Forms.Label

    Friend WithEvents _countLabel As System.Windows.Forms.Label

    Friend WithEvents _splitterDetail As System.Windows.Forms.Splitter

    Friend WithEvents _statusPanel As System.Windows.Forms.Panel

    Friend WithEvents _progressMeter As Utilities2.ProgressIndicator

    Friend WithEvents _resultsGrid As System.Windows.Forms.DataGridView

    Private _importedRows As Object
    Private _hasData As Boolean
    Private _sourceRows As Object
    Private _keyColumn As Object
    Private _cachedResults As Object

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Dispose 用于清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Overloads Sub Dispose(ByVal e As Boolean)
        Try
            If e Then
                If Me._components IsNot Nothing Then
                    Me._components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(e)
        End Try
    End Sub
End Class
End Namespace
