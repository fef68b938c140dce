' A designer-generated partial Windows Forms window that holds WithEvents references to its
' inputs, buttons, list and grid views, context menus, background workers and progress indicator,
' plus private state fields. The constructor builds the controls, and Dispose releases a
' separately held resource before the base form's own disposal.
Namespace App.Forms6
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Private _resource As Object
    ''' <summary>
    ''' WithEvents lets handler methods bind to these controls through Handles clauses, and
    ''' assigning a new instance to a field moves those bindings to it.
    ''' </summary>
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents ContextMenuStrip2 As ContextMenuStrip
    Friend WithEvents 剪切ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents 复制ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents 粘贴ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents 全选ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents 删除ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ComboBox2 As ComboBox
    Friend WithEvents Label7 As Label
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents TextBox4 As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Button4 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents Button5 As Button
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Label4 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Button2 As Button
    Friend WithEvents Panel2 As Panel
    Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 删除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker3 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker4 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Panel1 As Panel
    Friend WithEvents ListView1 As ListView
    Friend WithEvents ColumnHeader1 As ColumnHeader
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents Panel5 As Panel
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents MyProgress1 As Utilities2.ProgressIndicator
    Private _items As Object
    Private _isBusy As Boolean
    Private _lastValue As Object
    Private _isCancelled As Boolean
    Private _pendingText As Object = ""
    Private _currentId As Long

    ''' <summary>
    ''' Every control field stays Nothing until InitializeComponent creates it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(e As Boolean)
        Try
            Dim f As Boolean
            ' f becomes True only when disposing explicitly and _resource is set; for example, e =
            ' False leaves f False and skips the call.
            Select Case e AndAlso _resource IsNot Nothing
                Case True
                    f = True
            End Select
            Select Case f
                Case True
                    ' _resource is typed Object, so this Dispose call is bound at run time.
                    _resource.Dispose()
            End Select
        Finally
            ' This sits in Finally so the base form is disposed even if _resource.Dispose throws.
            MyBase.Dispose(e)
        End Try
    End Sub

End Class
End Namespace
