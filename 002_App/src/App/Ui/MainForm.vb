Namespace App.Ui
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class 快递出账易综合版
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
    Friend WithEvents MyPanel1 As Global.App.Controls.TrackingPanel
    Friend WithEvents MyPanel2 As Global.App.Controls.TrackingPanel
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel5 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MyPanel3 As Global.App.Controls.TrackingPanel
    Friend WithEvents TabControl2 As Global.g.PageHost
    Friend WithEvents PngButton3 As Global.Buttons.PngButton
    Friend WithEvents PngButton2 As Global.Buttons.PngButton
    Friend WithEvents PngButton1 As Global.Buttons.PngButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MyPanel4 As Global.App.Controls.TrackingPanel
    ''' <summary>
    ''' Each Tick runs ShowClock, which overwrites ToolStripStatusLabel2 with the current local date
    ''' and time.
    ''' </summary>
    Friend WithEvents RefreshTimer As System.Windows.Forms.Timer
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents WorkerComponent As System.Windows.Forms.Timer
    Friend WithEvents LanguageMenu As System.Windows.Forms.Timer
    Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker3 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker4 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SimplifiedChineseMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnglishMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetPasswordMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangePasswordMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TemplateDesignerMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileNameMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents HelperComponent As System.Windows.Forms.ToolTip
    Friend WithEvents TabControl1 As Global.g.PageHost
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

    ''' <summary>
    ''' Sends the message to the window hWnd and waits until that window has handled it. With the
    ''' earlier ReleaseCapture call, this lets Windows move the borderless window as if its title
    ''' bar were dragged. wParam and lParam are declared as 32-bit Integers here.
    ''' </summary>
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
            ' Sits in Finally so the base form still releases its handle and child controls even
            ' if disposing a component throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' The launcher strips sit in the public slots and are shown as the tabs of TabControl1; the
    ''' pages they open go into TabControl2, which starts on the home dashboard.
    ''' </summary>
    Private Sub MainWindow_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Attaching the menu to the form itself makes a right-click on any free area of the window
        ' open the language, password, template and file name items.
        Me.ContextMenuStrip = ContextMenuStrip1
        ToolStripStatusLabel1.Text = Application2.AppState.UserName
        ' ToShortDateString follows the current culture, so the same working date can show as
        ' 2024/5/1 or 5/1/2024 depending on the machine's regional settings.
        ToolStripStatusLabel5.Text = Application2.AppState.WorkingDate.ToShortDateString()
        ' Label 3 starts empty; nothing else in this class writes to it.
        ToolStripStatusLabel3.Text = ""
        ' Called directly so the clock label is filled at once instead of staying blank until
        ' RefreshTimer's first Tick.
        ShowClock()
        ' The strips are kept in public fields so other code can reach the same instances that sit
        ' in TabControl1. The Banner strip is created inline and is not kept.
        _pendingItem = New Global.App.Designer.Forms.MainForm()
        _leftItem = New Global.DialogLauncher.MainForm()
        _firstValue = New Global.App.Ui4.MainForm()
        _lastValue = New Global.Wizard.WizardForm()
        _displayValue = New Global.Shell.MainForm()
        _sourceItem = New Global.PanelShell.MainForm()
        _extraValue = New Global.Cashier.MainForm()
        ' The array order fixes the tab indexes that ShowModule relies on: _pendingItem is 0,
        ' _leftItem 1, _firstValue 2, _lastValue 3, _displayValue 4, _sourceItem 5, _extraValue 6
        ' and Banner 7. Each field is typed Object, so it is converted to Form here, and anything
        ' that is not a Form throws InvalidCastException.
        For Each strip As Form In New Form() {_pendingItem, _leftItem, _firstValue, _lastValue, _displayValue, _sourceItem, _extraValue, New Global.Banner.MainForm()}
            TabControl1.Pages.AddPage(strip)
        Next
        ' Selecting 0 explicitly brings the first strip, _pendingItem, to the front after all
        ' eight have been added.
        TabControl1.SelectedIndex = 0
    End Sub

    ''' <summary>The home dashboard opens once the window stands.</summary>
    Private Sub MainWindow_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        ' Shown is raised once, the first time the form is displayed, so the dashboard is built
        ' only after the main window is already visible.
        TabControl2.Pages.AddPage(New Global.ChartReports.ReportChartForm())
    End Sub

    Private Sub ShowClock() Handles RefreshTimer.Tick
        ToolStripStatusLabel2.Text = Now.ToString()
    End Sub

    Private Sub SimplifiedChineseMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SimplifiedChineseMenuItem.Click
        ' The menu sets only the level number; here 1 is paired with Simplified Chinese.
        Application2.AppState.LanguageStrings.Level = 1
    End Sub

    Private Sub EnglishMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles EnglishMenuItem.Click
        ' Level 2 is paired with English by this menu item.
        Application2.AppState.LanguageStrings.Level = 2
    End Sub

    Private Sub SetPasswordMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SetPasswordMenuItem.Click
        ' A form shown with ShowDialog is only hidden when it closes, not disposed, so Using
        ' disposes it once the modal call returns.
        Using dialog As New Global.App.Ui7.MainForm()
            dialog.ShowDialog()
        End Using
    End Sub

    Private Sub ChangePasswordMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ChangePasswordMenuItem.Click
        ' Blocks this window until the dialog closes; Using then releases it.
        Using dialog As New Global.App.Ui6.BorderlessForm()
            dialog.ShowDialog()
        End Using
    End Sub

    Private Sub TemplateDesignerMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TemplateDesignerMenuItem.Click
        ' The designer runs modally, so the main window takes no input while it is open.
        Using dialog As New Global.App.Editor.MainForm()
            dialog.ShowDialog()
        End Using
    End Sub

    Private Sub FileNameMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FileNameMenuItem.Click
        ' Any value the dialog collects is not read here; the dialog is only shown and then
        ' disposed.
        Using dialog As New Global.App.Forms.InputDialog()
            dialog.ShowDialog()
        End Using
    End Sub

    Private Sub PngButton1_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PngButton1.MouseClick
        ' Acts as a toggle. Maximized goes to Normal, and any other state goes to Maximized, so a
        ' click while the window is Normal enlarges it.
        Me.WindowState = If(Me.WindowState = FormWindowState.Maximized, FormWindowState.Normal, FormWindowState.Maximized)
    End Sub

    Private Sub PngButton2_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PngButton2.MouseClick
        ' Minimizing leaves the window and its timers running.
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub PngButton3_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PngButton3.MouseClick
        ' Closing raises FormClosed, whose handler then ends the whole application.
        Me.Close()
    End Sub

    ''' <summary>Hidden forms may stay open behind the main window, so closing the window ends the program.</summary>
    Private Sub MainWindow_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        Application.Exit()
    End Sub

    ''' <summary>The dashboard's shortcuts: module A to J bring the launcher strip of that order to the front.</summary>
    Private Sub ShowModule(ByVal index As Integer)
        ' Only the upper bound is checked. With the eight strips added in Load, TabCount is 8, so
        ' indexes 0 to 7 select a strip and 8 or 9 leave the selection unchanged.
        If index < TabControl1.TabCount Then TabControl1.SelectedIndex = index
    End Sub

    ''' <summary>
    ''' Selects tab 0, the _pendingItem strip.
    ''' </summary>
    Public Sub ShowModuleA()
        ShowModule(0)
    End Sub

    Public Sub ShowModuleB()
        ShowModule(1)
    End Sub

    ''' <summary>
    ''' Selects tab 2, the _firstValue strip.
    ''' </summary>
    Public Sub ShowModuleC()
        ShowModule(2)
    End Sub

    Public Sub ShowModuleD()
        ShowModule(3)
    End Sub

    Public Sub ShowModuleE()
        ShowModule(4)
    End Sub

    Public Sub ShowModuleF()
        ShowModule(5)
    End Sub

    ''' <summary>
    ''' Selects tab 6, the _extraValue strip.
    ''' </summary>
    Public Sub ShowModuleG()
        ShowModule(6)
    End Sub

    ''' <summary>
    ''' Selects tab 7, the Banner strip, which is the last one Load adds.
    ''' </summary>
    Public Sub ShowModuleH()
        ShowModule(7)
    End Sub

    ''' <summary>
    ''' Index 8 is past the eight strips added in Load, so it selects something only if another page
    ''' has been added to TabControl1.
    ''' </summary>
    Public Sub ShowModuleI()
        ShowModule(8)
    End Sub

    ''' <summary>
    ''' Index 9 has the same limit as ShowModuleI: with only eight pages, the bound check stops it.
    ''' </summary>
    Public Sub ShowModuleJ()
        ShowModule(9)
    End Sub
End Class
End Namespace
