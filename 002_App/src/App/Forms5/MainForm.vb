Imports System.ComponentModel
Imports MySql.Data.MySqlClient
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util
Imports NPOI.XSSF.UserModel
Imports NPOI.HSSF.UserModel
Imports OdeToCode.Utility
Imports System.Security.Cryptography
Imports System.Net.Mail
Imports System.Management


Namespace App.Forms5
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Typed Object, so the Dispose call below binds at run time; whatever is stored here must
    ''' expose a Dispose method.
    ''' </summary>
    Private _resourceHandle As Object
    Friend WithEvents _contextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _cutMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _copyMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _pasteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _firstSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _selectAllMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _deleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _listPanel As System.Windows.Forms.Panel
    Friend WithEvents _label4 As System.Windows.Forms.Label
    Friend WithEvents _countLabel As System.Windows.Forms.Label
    Friend WithEvents _backgroundWorker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents _contextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _deleteMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _schemeSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _exportSchemeMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _backgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents _backgroundWorker3 As System.ComponentModel.BackgroundWorker
    Friend WithEvents _backgroundWorker4 As System.ComponentModel.BackgroundWorker
    Friend WithEvents _toolTip As System.Windows.Forms.ToolTip
    Friend WithEvents _mainPanel As System.Windows.Forms.Panel
    Friend WithEvents _listView1 As System.Windows.Forms.ListView
    Friend WithEvents _columnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents _textBox2 As System.Windows.Forms.TextBox
    Friend WithEvents _panel2 As System.Windows.Forms.Panel
    Friend WithEvents _button1 As System.Windows.Forms.Button
    Friend WithEvents _button6 As System.Windows.Forms.Button
    Friend WithEvents _comboBox8 As System.Windows.Forms.ComboBox
    Friend WithEvents _comboBox6 As System.Windows.Forms.ComboBox
    Friend WithEvents _label8 As System.Windows.Forms.Label
    Friend WithEvents _comboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents _label7 As System.Windows.Forms.Label
    Friend WithEvents _comboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents _label3 As System.Windows.Forms.Label
    Friend WithEvents _comboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents _comboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents _comboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents _label10 As System.Windows.Forms.Label
    Friend WithEvents _comboBox7 As System.Windows.Forms.ComboBox
    Friend WithEvents _label9 As System.Windows.Forms.Label
    Friend WithEvents _label5 As System.Windows.Forms.Label
    Friend WithEvents _label1 As System.Windows.Forms.Label
    Friend WithEvents _button4 As System.Windows.Forms.Button
    Friend WithEvents _button2 As System.Windows.Forms.Button
    Friend WithEvents _button3 As System.Windows.Forms.Button
    Friend WithEvents _button5 As System.Windows.Forms.Button
    Friend WithEvents _label6 As System.Windows.Forms.Label
    Friend WithEvents _inputBox As System.Windows.Forms.TextBox
    Friend WithEvents _captionLabel As System.Windows.Forms.Label
    Friend WithEvents _panel5 As System.Windows.Forms.Panel
    Friend WithEvents _dataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents _progressControl As Utilities2.ProgressIndicator
    Private _pageData As Object
    Private _isLoaded As Boolean
    Private _cachedState As Object
    Private _isDirty As Boolean
    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so code that reads it before anything is
    ''' assigned gets a String.
    ''' </summary>
    Public CurrentItem As Object = ""
    Private _currentOffset As Long

    ''' <summary>
    ''' InitializeComponent must run before any control field is used; the WithEvents fields stay
    ''' Nothing until it assigns them, and their event handlers attach only on assignment.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Held resources are released only when disposing is True; on the finalizer path other
            ' managed objects may already have been finalized.
            If disposing AndAlso _resourceHandle IsNot Nothing Then
                _resourceHandle.Dispose()
            End If
        Finally
            ' In Finally so the base form still releases its controls and components even if
            ' disposing the handle throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
End Namespace
