Namespace App.Forms2
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
    Partial Friend Class MainForm
        Inherits System.Windows.Forms.Form

        Private _components As Object
        Friend WithEvents TextMenu As System.Windows.Forms.ContextMenuStrip
        Friend WithEvents CutItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents TextCopyItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents TextPasteItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents TextSeparator As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents SelectAllItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents TextDeleteItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents OrderMenu As System.Windows.Forms.ContextMenuStrip
        Friend WithEvents ModifyInfoItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents OrderSeparatorTwo As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents DeleteOrderItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents OrderSeparatorThree As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents CopyOrderItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents ItemMenu As System.Windows.Forms.ContextMenuStrip
        Friend WithEvents CopyItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents PasteItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents DeleteItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents BottomPanel As System.Windows.Forms.Panel
        Friend WithEvents ModeLabel As System.Windows.Forms.Label
        Friend WithEvents StatusLabel As System.Windows.Forms.Label
        Friend WithEvents LoadWorker As System.ComponentModel.BackgroundWorker
        Friend WithEvents SearchWorker As System.ComponentModel.BackgroundWorker
        Friend WithEvents RefreshWorker As System.ComponentModel.BackgroundWorker
        Friend WithEvents ListMenu As System.Windows.Forms.ContextMenuStrip
        Friend WithEvents ChangeCustomerNameItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents ListSeparator As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents DeleteCustomerOrderItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents MainSplitter As System.Windows.Forms.Splitter
        Friend WithEvents HintTip As System.Windows.Forms.ToolTip
        Friend WithEvents TopPanel As System.Windows.Forms.Panel
        Friend WithEvents ResultList As System.Windows.Forms.ListView
        Friend WithEvents NumberColumn As System.Windows.Forms.ColumnHeader
        Friend WithEvents NameColumn As System.Windows.Forms.ColumnHeader
        Friend WithEvents StateColumn As System.Windows.Forms.ColumnHeader
        Friend WithEvents TimeColumn As System.Windows.Forms.ColumnHeader
        Friend WithEvents SearchBox As System.Windows.Forms.TextBox
        Friend WithEvents DetailWorker As System.ComponentModel.BackgroundWorker
        Friend WithEvents LowerSplitter As System.Windows.Forms.Splitter
        Friend WithEvents SearchPanel As System.Windows.Forms.Panel
        Friend WithEvents ExportButton As System.Windows.Forms.Button
        Friend WithEvents KeywordBox As System.Windows.Forms.TextBox
        Friend WithEvents KeywordLabel As System.Windows.Forms.Label
        Friend WithEvents ClearButton As System.Windows.Forms.Button
        Friend WithEvents DateLabel As System.Windows.Forms.Label
        Friend WithEvents ShowAllCheck As System.Windows.Forms.CheckBox
        Friend WithEvents CountLabel As System.Windows.Forms.Label
        Friend WithEvents SaveButton As System.Windows.Forms.Button
        Friend WithEvents ExpiredCheck As System.Windows.Forms.CheckBox
        Friend WithEvents PrintCheck As System.Windows.Forms.CheckBox
        Friend WithEvents ReturnCheck As System.Windows.Forms.CheckBox
        Friend WithEvents AutoRefreshCheck As System.Windows.Forms.CheckBox
        Friend WithEvents TitleLabel As System.Windows.Forms.Label
        Friend WithEvents SearchButton As System.Windows.Forms.Button
        Friend WithEvents EndDatePicker As System.Windows.Forms.DateTimePicker
        Friend WithEvents StartDatePicker As System.Windows.Forms.DateTimePicker
        Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
        Friend WithEvents ByNumberRadio As System.Windows.Forms.RadioButton
        Friend WithEvents FilterGroup As System.Windows.Forms.GroupBox
        Friend WithEvents ByNameRadio As System.Windows.Forms.RadioButton
        Friend WithEvents ByStatusRadio As System.Windows.Forms.RadioButton
        Friend WithEvents FilterPanel As System.Windows.Forms.Panel
        Friend WithEvents _progressIndicator As Utilities2.ProgressIndicator
        Friend WithEvents DetailGrid As System.Windows.Forms.DataGridView
        Private _pendingState As Object
        Private _isPending As Boolean
        Private _lastQuery As Object
        Private _lastResult As Object
        Private _isLoaded As Boolean = False
        Private _cachedItems As Object
        Private _cachedSelection As Object
        Private _isDirty As Boolean = False

        Public Sub New()
            MyBase.New()
            InitializeComponent()
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            Try
                If disposing AndAlso _components IsNot Nothing Then
                    _components.Dispose()
                End If
            Finally
                MyBase.Dispose(disposing)
            End Try
        End Sub

    End Class
End Namespace
