Namespace App.DataImport
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class EditorForm
    Inherits System.Windows.Forms.Form

    Private _components As Object

    Friend WithEvents Panel4 As System.Windows.Forms.Panel

    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel

    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel

    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel

    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter

    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox

    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip

    Friend WithEvents CutMenuItem As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents CopyMenuItem As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents PasteMenuItem As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents MenuSeparator As System.Windows.Forms.ToolStripSeparator

    Friend WithEvents SelectAllMenuItem As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents DeleteMenuItem As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents LoadWorker As System.ComponentModel.BackgroundWorker

    Friend WithEvents Panel3 As System.Windows.Forms.Panel

    Friend WithEvents ListView1 As System.Windows.Forms.ListView

    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader

    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader

    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader

    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader

    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader

    Friend WithEvents Worker2 As System.ComponentModel.BackgroundWorker

    Friend WithEvents Worker3 As System.ComponentModel.BackgroundWorker

    Friend WithEvents Panel1 As System.Windows.Forms.Panel

    Friend WithEvents ThirdActionButton As System.Windows.Forms.Button

    Friend WithEvents HintLabel As System.Windows.Forms.Label

    Friend WithEvents ValueLabel As System.Windows.Forms.Label

    Friend WithEvents FirstActionButton As System.Windows.Forms.Button

    Friend WithEvents EndDatePicker As System.Windows.Forms.DateTimePicker

    Friend WithEvents StartDatePicker As System.Windows.Forms.DateTimePicker

    Friend WithEvents FooterPanel As System.Windows.Forms.Panel

    Friend WithEvents DetailLabel As System.Windows.Forms.Label

    Friend WithEvents HeaderLabel As System.Windows.Forms.Label

    Friend WithEvents SecondarySplitter As System.Windows.Forms.Splitter

    Friend WithEvents LeftPanel As System.Windows.Forms.Panel

    Friend WithEvents TaskProgress As Utilities2.ProgressIndicator

    Friend WithEvents RecordsGrid As System.Windows.Forms.DataGridView

    Private _importedRows As Object
    Private _hasData As Boolean
    Private _sourceRows As Object
    Private _keyColumn As Object
    Private _cachedResults As Object

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
        _keyColumn = StartDatePicker
        _cachedResults = EndDatePicker
        AddHandler FirstActionButton.Click, AddressOf HandleQueryClick
        AddHandler ThirdActionButton.Click, AddressOf HandleAddItem
        AddHandler TextBox2.KeyPress, AddressOf HandleKeyPress
        AddHandler LoadWorker.DoWork, AddressOf LoadKeys
        AddHandler LoadWorker.RunWorkerCompleted, AddressOf HandleWorkerCompleted
        AddHandler Worker2.DoWork, AddressOf SearchKeys
        AddHandler Worker2.RunWorkerCompleted, AddressOf HandleWorkerCompleted
        AddHandler CutMenuItem.Click, AddressOf HandleCommand1Click
        AddHandler CopyMenuItem.Click, AddressOf HandleCommand2Click
        AddHandler PasteMenuItem.Click, AddressOf HandleCommand3Click
        AddHandler SelectAllMenuItem.Click, AddressOf HandleCommand4Click
        AddHandler DeleteMenuItem.Click, AddressOf HandleCommand5Click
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
