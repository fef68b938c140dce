Namespace App.Ui
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MainForm
    Inherits Global.App.Forms9.SkinForm

    ''' <summary>
    ''' Designer-created components such as the timers, workers and tooltip are registered here so
    ''' that Dispose can release them; it stays Nothing if none were added.
    ''' </summary>
    Private _resource As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents means assigning a new control to one of these fields moves any Handles-clause
    ''' handlers from the old instance to the new one.
    ''' </summary>
    Friend WithEvents _panel1 As Global.App.Controls.TrackingPanel
    Friend WithEvents _panel2 As Global.App.Controls.TrackingPanel
    Friend WithEvents _statusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents _statusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel5 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents _statusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents _statusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents _panel3 As Global.App.Controls.TrackingPanel
    Friend WithEvents _tabControl2 As Global.g.PageHost
    Friend WithEvents _pngButton3 As Global.Buttons.PngButton
    Friend WithEvents _pngButton2 As Global.Buttons.PngButton
    Friend WithEvents _pngButton1 As Global.Buttons.PngButton
    Friend WithEvents _label1 As System.Windows.Forms.Label
    Friend WithEvents _panel4 As Global.App.Controls.TrackingPanel
    Friend WithEvents _timer1 As System.Windows.Forms.Timer
    Friend WithEvents _worker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents _timer2 As System.Windows.Forms.Timer
    Friend WithEvents _timer3 As System.Windows.Forms.Timer
    Friend WithEvents _worker3 As System.ComponentModel.BackgroundWorker
    Friend WithEvents _worker4 As System.ComponentModel.BackgroundWorker
    Friend WithEvents _worker5 As System.ComponentModel.BackgroundWorker
    Friend WithEvents _timer4 As System.Windows.Forms.Timer
    Friend WithEvents _contextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _chineseMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _englishMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _timer5 As System.Windows.Forms.Timer
    Friend WithEvents _toolTip As System.Windows.Forms.ToolTip
    Friend WithEvents _tabControl1 As Global.g.PageHost
    Private _isLoaded As Boolean
    Private _loadToken As Object
    Private _isBusy As Boolean
    Private _isRefreshing As Boolean
    Public _cachedValue As Object
    Public _isCached As Boolean
    Public _hasChanges As Boolean
    Public _currentItem As Object
    Public _previousItem As Object
    Public _isSelected As Boolean
    Public _pendingItem As Object
    Public _pendingOwner As Object
    Public _isPending As Boolean
    Public _sourceItem As Object
    Public _targetItem As Object
    Public _isMoved As Boolean
    Public _leftItem As Object
    Public _rightItem As Object
    Public _isSwapped As Boolean
    Public _firstValue As Object
    Public _secondValue As Object
    Public _isDirty As Boolean
    Public _lastValue As Object
    Public _nextValue As Object
    Public _isVisible As Boolean
    Public _displayValue As Object
    Public _tagValue As Object
    Public _isEnabled As Boolean
    Public _extraValue As Object
    Public _altValue As Object
    Public _isLocked As Boolean
    Private _pendingState As FormState
    Private _isWorking As Boolean
    Private _stateToken As Object
    Private _dataToken As Object
    Private _cacheToken As Object
    Private _sourceToken As Object
    Private _targetToken As Object
    Private _lockToken As Object
    Private _isCanceled As Boolean
    Private _isRunning As Boolean
    Private _isClosing As Boolean

    ''' <summary>
    ''' Used with SendMessage: the control holding the mouse capture must give it up first so that
    ''' Windows can take over the drag.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("user32.dll", EntryPoint:="ReleaseCapture")>
    Public Shared Function ReleaseCapture() As Boolean
    End Function

    <System.Runtime.InteropServices.DllImport("user32.dll", EntryPoint:="SendMessage")>
    Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only when called from Dispose(); on the finalizer path other
            ' managed objects may already be gone.
            If disposing AndAlso _resource IsNot Nothing Then
                _resource.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
End Namespace
