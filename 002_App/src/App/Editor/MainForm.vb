' Defines the editor's main window, which holds designer-created controls (splitters, panels,
' tracking panels, a property grid, a toolbar, a status strip and image cards) alongside
' drag-tracking state, a document model and export/import strategy objects. The constructor builds
' the controls first, then wires form lifecycle events, Panel4 mouse events, the four toolbar
' buttons and the eight image cards to handler methods of this class. Dispose releases a pending
' resource before the base form cleans up.
Namespace App.Editor
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Typed as Object, so the Dispose call on it is resolved at run time rather than checked at
    ''' compile time.
    ''' </summary>
    Private _pendingResource As Object

    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents MyPanel1 As App.Controls.TrackingPanel
    Friend WithEvents MyPanel2 As App.Controls.TrackingPanel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As App.Controls.TrackingPanel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents MyPanel3 As App.Controls.TrackingPanel
    Friend WithEvents MyPanel4 As App.Controls.TrackingPanel
    Friend WithEvents PropertyGrid1 As System.Windows.Forms.PropertyGrid
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents btnNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSaveAs As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Splitter5 As System.Windows.Forms.Splitter
    Friend WithEvents PngButtonLong3 As App.Imaging.ImageCard
    Friend WithEvents Splitter4 As System.Windows.Forms.Splitter
    Friend WithEvents PngButtonLong2 As App.Imaging.ImageCard
    Friend WithEvents Splitter3 As System.Windows.Forms.Splitter
    Friend WithEvents PngButtonLong1 As App.Imaging.ImageCard
    Friend WithEvents PngButtonLong8 As App.Imaging.ImageCard
    Friend WithEvents Splitter9 As System.Windows.Forms.Splitter
    Friend WithEvents PngButtonLong7 As App.Imaging.ImageCard
    Friend WithEvents Splitter8 As System.Windows.Forms.Splitter
    Friend WithEvents PngButtonLong6 As App.Imaging.ImageCard
    Friend WithEvents Splitter7 As System.Windows.Forms.Splitter
    Friend WithEvents PngButtonLong5 As App.Imaging.ImageCard
    Friend WithEvents Splitter6 As System.Windows.Forms.Splitter
    Friend WithEvents PngButtonLong4 As App.Imaging.ImageCard
    Friend WithEvents Splitter10 As System.Windows.Forms.Splitter
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents Label5 As System.Windows.Forms.Label

    Private _documentModel As Application2.AppState.ControlState

    Private _dragging As Boolean '是否开始拖动
    Private _anchor As Point '结点的原始坐标
    Private _dragLastPoint As Point '指针的按下坐标

    Private _currentPath As Object
    ''' <summary>
    ''' Field initializers like this run before the constructor body, so both strategy objects exist
    ''' before any handler can fire.
    ''' </summary>
    Private _exportData As Object = New SideSingleTemplate.MDExportData '导出策略

    Private _importData As Object = New SideSingleTemplate.MDImportData
    ''' <summary>
    ''' Starts at zero; a Long leaves ample range before overflow.
    ''' </summary>
    Private _dragCounter As Long = 0

    ''' <summary>
    ''' InitializeComponent must run first, because the AddHandler calls below dereference controls
    ''' it creates and would throw NullReferenceException on Nothing.
    ''' </summary>
    Public Sub New()
        Me.InitializeComponent()
        ' An upper bound of 0 gives Items exactly one element, at index 0, so code indexing
        ' Items(0) has a slot from the start.
        ReDim _documentModel.Items(0)
        AddHandler Me.Load, AddressOf OnFormLoaded
        AddHandler Me.Resize, AddressOf OnFormResized
        AddHandler Me.Shown, AddressOf OnFormShown
        ' Only Panel4 gets mouse tracking; moves and presses on other panels reach no handler
        ' here.
        AddHandler Me.Panel4.MouseMove, AddressOf ShowMouseInfo
        AddHandler Me.Panel4.MouseDown, AddressOf UpdatePoints
        ' The New button is routed to OnStatusChanged.
        AddHandler Me.BtnNew.Click, AddressOf OnStatusChanged
        AddHandler Me.BtnOpen.Click, AddressOf OnOpenClick
        AddHandler Me.BtnSave.Click, AddressOf OnSaveClick
        AddHandler Me.BtnSaveAs.Click, AddressOf OnExportClick
        AddHandler Me.PngButtonLong1.Click, AddressOf UpdateStatus
        AddHandler Me.PngButtonLong2.Click, AddressOf RefreshLayout
        AddHandler Me.PngButtonLong3.Click, AddressOf ApplyVisibility
        AddHandler Me.PngButtonLong4.Click, AddressOf OnAddItemClick
        AddHandler Me.PngButtonLong5.Click, AddressOf OnAddTextClick
        AddHandler Me.PngButtonLong6.Click, AddressOf OnResizeItemClick
        AddHandler Me.PngButtonLong7.Click, AddressOf OnResizeSmallClick
        AddHandler Me.PngButtonLong8.Click, AddressOf BuildSlots
    End Sub

    ''' <summary>
    ''' Marks the method so the debugger steps over it.
    ''' </summary>
    <DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal e As Boolean)
        ' The Finally block makes the base form's disposal run even if releasing the pending
        ' resource throws.
        Try
            ' e is True on an explicit Dispose and False on the finalizer path, so the managed
            ' resource is touched only when True; AndAlso skips the Nothing test when e is False.
            If e AndAlso (Me._pendingResource IsNot Nothing) Then
                Me._pendingResource.Dispose()
            End If
        Finally
            MyBase.Dispose(e)
        End Try
    End Sub

End Class
End Namespace
