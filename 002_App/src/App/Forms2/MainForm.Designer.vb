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
        Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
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


        Private Sub InitializeComponent()
            Me.SearchPanel = New System.Windows.Forms.Panel()
            Me.FilterPanel = New System.Windows.Forms.Panel()
            Me.DetailGrid = New System.Windows.Forms.DataGridView()
            Me.OrderMenu = New System.Windows.Forms.ContextMenuStrip()
            Me.ModifyInfoItem = New System.Windows.Forms.ToolStripMenuItem()
            Me.OrderSeparatorTwo = New System.Windows.Forms.ToolStripSeparator()
            Me.DeleteOrderItem = New System.Windows.Forms.ToolStripMenuItem()
            Me.OrderSeparatorThree = New System.Windows.Forms.ToolStripSeparator()
            Me.CopyOrderItem = New System.Windows.Forms.ToolStripMenuItem()
            Me.DateLabel = New System.Windows.Forms.Label()
            Me.StartDatePicker = New System.Windows.Forms.DateTimePicker()
            Me.EndDatePicker = New System.Windows.Forms.DateTimePicker()
            Me.KeywordLabel = New System.Windows.Forms.Label()
            Me.KeywordBox = New System.Windows.Forms.TextBox()
            Me.ByNumberRadio = New System.Windows.Forms.RadioButton()
            Me.RadioButton2 = New System.Windows.Forms.RadioButton()
            Me.AutoRefreshCheck = New System.Windows.Forms.CheckBox()
            Me.ReturnCheck = New System.Windows.Forms.CheckBox()
            Me.PrintCheck = New System.Windows.Forms.CheckBox()
            Me.ExpiredCheck = New System.Windows.Forms.CheckBox()
            Me.CheckBox5 = New System.Windows.Forms.CheckBox()
            Me.SearchButton = New System.Windows.Forms.Button()
            Me.FilterGroup = New System.Windows.Forms.GroupBox()
            Me.ByNameRadio = New System.Windows.Forms.RadioButton()
            Me.ByStatusRadio = New System.Windows.Forms.RadioButton()
            Me.SaveButton = New System.Windows.Forms.Button()
            Me.SearchWorker = New System.ComponentModel.BackgroundWorker()
            Me._progressIndicator = New Utilities2.ProgressIndicator()
            Me.OrderMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ModifyInfoItem, Me.OrderSeparatorTwo, Me.DeleteOrderItem, Me.OrderSeparatorThree, Me.CopyOrderItem})
            Me.ModifyInfoItem.Name = "ModifyInfoItem"
            Me.ModifyInfoItem.Text = LookUpResource(11058)
            Me.DeleteOrderItem.Name = "DeleteOrderItem"
            Me.DeleteOrderItem.Text = LookUpResource(11082)
            Me.CopyOrderItem.Name = "CopyOrderItem"
            Me.CopyOrderItem.Text = LookUpResource(8580)
            Me.DateLabel.Location = New System.Drawing.Point(8, 12)
            Me.DateLabel.Size = New System.Drawing.Size(40, 20)
            Me.StartDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
            Me.StartDatePicker.CustomFormat = "yyyy-MM-dd HH:mm:ss"
            Me.StartDatePicker.Location = New System.Drawing.Point(50, 8)
            Me.StartDatePicker.Size = New System.Drawing.Size(160, 21)
            Me.EndDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
            Me.EndDatePicker.CustomFormat = "yyyy-MM-dd HH:mm:ss"
            Me.EndDatePicker.Location = New System.Drawing.Point(216, 8)
            Me.EndDatePicker.Size = New System.Drawing.Size(160, 21)
            Me.KeywordLabel.Location = New System.Drawing.Point(8, 42)
            Me.KeywordLabel.Size = New System.Drawing.Size(40, 20)
            Me.KeywordBox.Location = New System.Drawing.Point(50, 38)
            Me.KeywordBox.Name = "KeywordBox"
            Me.KeywordBox.Size = New System.Drawing.Size(160, 21)
            Me.ByNumberRadio.Location = New System.Drawing.Point(216, 38)
            Me.ByNumberRadio.Name = "ByNumberRadio"
            Me.ByNumberRadio.Size = New System.Drawing.Size(80, 20)
            Me.RadioButton2.Checked = True
            Me.RadioButton2.Location = New System.Drawing.Point(296, 38)
            Me.RadioButton2.Name = "RadioButton2"
            Me.RadioButton2.Size = New System.Drawing.Size(80, 20)
            Me.AutoRefreshCheck.Location = New System.Drawing.Point(390, 8)
            Me.AutoRefreshCheck.Size = New System.Drawing.Size(70, 20)
            Me.ReturnCheck.Location = New System.Drawing.Point(460, 8)
            Me.ReturnCheck.Size = New System.Drawing.Size(70, 20)
            Me.PrintCheck.Location = New System.Drawing.Point(530, 8)
            Me.PrintCheck.Size = New System.Drawing.Size(70, 20)
            Me.ExpiredCheck.Location = New System.Drawing.Point(600, 8)
            Me.ExpiredCheck.Size = New System.Drawing.Size(70, 20)
            Me.CheckBox5.Location = New System.Drawing.Point(670, 8)
            Me.CheckBox5.Size = New System.Drawing.Size(70, 20)
            Me.SearchButton.Location = New System.Drawing.Point(390, 36)
            Me.SearchButton.Name = "SearchButton"
            Me.SearchButton.Size = New System.Drawing.Size(80, 25)
            Me.FilterGroup.Controls.Add(Me.ByNameRadio)
            Me.FilterGroup.Controls.Add(Me.ByStatusRadio)
            Me.FilterGroup.Location = New System.Drawing.Point(480, 28)
            Me.FilterGroup.Size = New System.Drawing.Size(180, 40)
            Me.ByNameRadio.Checked = True
            Me.ByNameRadio.Location = New System.Drawing.Point(6, 14)
            Me.ByNameRadio.Name = "ByNameRadio"
            Me.ByNameRadio.Size = New System.Drawing.Size(80, 20)
            Me.ByStatusRadio.Location = New System.Drawing.Point(90, 14)
            Me.ByStatusRadio.Name = "ByStatusRadio"
            Me.ByStatusRadio.Size = New System.Drawing.Size(80, 20)
            Me.SaveButton.Location = New System.Drawing.Point(670, 36)
            Me.SaveButton.Name = "SaveButton"
            Me.SaveButton.Size = New System.Drawing.Size(80, 25)
            Me.SearchPanel.Controls.AddRange(New System.Windows.Forms.Control() {Me.DateLabel, Me.StartDatePicker, Me.EndDatePicker, Me.KeywordLabel, Me.KeywordBox, Me.ByNumberRadio, Me.RadioButton2, Me.AutoRefreshCheck, Me.ReturnCheck, Me.PrintCheck, Me.ExpiredCheck, Me.CheckBox5, Me.SearchButton, Me.FilterGroup, Me.SaveButton})
            Me.SearchPanel.Dock = System.Windows.Forms.DockStyle.Top
            Me.SearchPanel.Name = "SearchPanel"
            Me.SearchPanel.Size = New System.Drawing.Size(800, 72)
            Me.DetailGrid.AllowUserToAddRows = False
            Me.DetailGrid.ContextMenuStrip = Me.OrderMenu
            Me.DetailGrid.Dock = System.Windows.Forms.DockStyle.Fill
            Me.DetailGrid.Name = "DetailGrid"
            Me.DetailGrid.ReadOnly = True
            Me.DetailGrid.Columns.Add("Column1", "")
            Me.DetailGrid.Columns.Add("Column2", "")
            Me.DetailGrid.Columns.Add("Column3", "")
            Me.DetailGrid.Columns.Add("Column4", "")
            Me.DetailGrid.Columns.Add("Column5", "")
            Me.DetailGrid.Columns.Add("Column6", "")
            Me.DetailGrid.Columns.Add("Column7", "")
            Me.DetailGrid.Columns.Add("Column8", "")
            Me.DetailGrid.Columns.Add("Column9", "")
            Me.DetailGrid.Columns.Add("Column10", "")
            Me.DetailGrid.Columns.Add("Column11", "")
            Me.DetailGrid.Columns.Add("Column12", "")
            Me.DetailGrid.Columns.Add("Column13", "")
            Me.DetailGrid.Columns.Add("Column14", "")
            Me.DetailGrid.Columns.Add("Column15", "")
            Me.DetailGrid.Columns.Add("Column16", "")
            Me.DetailGrid.Columns.Add("Column17", "")
            Me.DetailGrid.Columns.Add("Column18", "")
            Me.DetailGrid.Columns.Add("Column19", "")
            Me.DetailGrid.Columns.Add("Column20", "")
            Me.DetailGrid.Columns.Add("Column21", "")
            Me.DetailGrid.Columns.Add("Column22", "")
            Me.DetailGrid.Columns.Add("Column23", "")
            Me.DetailGrid.Columns.Add("Column24", "")
            Me.DetailGrid.Columns.Add("Column25", "")
            Me._progressIndicator.Size = New System.Drawing.Size(320, 90)
            Me._progressIndicator.Visible = False
            Me.FilterPanel.Controls.Add(Me.DetailGrid)
            Me.FilterPanel.Dock = System.Windows.Forms.DockStyle.Fill
            Me.FilterPanel.Name = "FilterPanel"
            Me.ClientSize = New System.Drawing.Size(800, 500)
            Me.Controls.Add(Me.FilterPanel)
            Me.Controls.Add(Me.SearchPanel)
            Me.Name = "MainForm"
            AddHandler Me.Load, AddressOf Me.HandleFormLoad
            AddHandler Me.FormClosing, AddressOf Me.HandleFormClosing
            AddHandler Me.CheckBox5.CheckedChanged, AddressOf Me.UpdateControlStates
            AddHandler Me.ModifyInfoItem.Click, AddressOf Me.ShowRecordDialog
            AddHandler Me.DeleteOrderItem.Click, AddressOf Me.EditRecord
            AddHandler Me.CopyOrderItem.Click, AddressOf Me.ReadFirstRecord
            AddHandler Me.SaveButton.Click, AddressOf Me.ProcessAllRecords
        End Sub

    End Class
End Namespace
