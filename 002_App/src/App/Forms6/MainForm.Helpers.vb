Imports System.ComponentModel
Imports MySqlAccess

Namespace App.Forms6
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    Private Sub LoadItemList(sender As Object, e As DoWorkEventArgs)
        Dim rows() As String = Nothing
        _isBusy = MySqlDataHelper.ReadRowsIntoArray(rows)
        _items = rows
    End Sub

    Private Sub SearchItemList(sender As Object, e As DoWorkEventArgs)
        Dim rows() As String = Nothing
        _isBusy = MySqlDataHelper.QueryRowsIntoArray(rows, GetTextBoxText(GetSearchTextBox(Me)))
        _items = rows
    End Sub

    Friend Shared Function GetResourceString(n As Integer) As String
        Return Localization3.ResourceLookup.GetString(n)
    End Function
    Friend Shared Function GetResourceObject(r As ComponentResourceManager, name As String) As Object
        Return r.GetObject(name)
    End Function
    Friend Shared Sub SetMainTextBox(f As MainForm, c As TextBox)
        f.TextBox1 = c
    End Sub
    Friend Shared Sub ConfigureContextMenu(f As MainForm, c As ContextMenuStrip)
        f.ContextMenuStrip2 = c
    End Sub
    Friend Shared Sub SetCutMenuItem(f As MainForm, c As ToolStripMenuItem)
        f.剪切ToolStripMenuItem1 = c
    End Sub
    Friend Shared Sub SetCopyMenuItem(f As MainForm, c As ToolStripMenuItem)
        f.复制ToolStripMenuItem1 = c
    End Sub
    Friend Shared Sub SetPasteMenuItem(f As MainForm, c As ToolStripMenuItem)
        f.粘贴ToolStripMenuItem1 = c
    End Sub
    Friend Shared Sub SetMenuSeparator(f As MainForm, c As ToolStripSeparator)
        f.ToolStripSeparator1 = c
    End Sub
    Friend Shared Sub SetSelectAllMenuItem(f As MainForm, c As ToolStripMenuItem)
        f.全选ToolStripMenuItem1 = c
    End Sub
    Friend Shared Sub SetDeleteMenuItem(f As MainForm, c As ToolStripMenuItem)
        f.删除ToolStripMenuItem1 = c
    End Sub
    Friend Shared Sub SetSecondComboBox(f As MainForm, c As ComboBox)
        f.ComboBox2 = c
    End Sub
    Friend Shared Sub SetSecondComboLabel(f As MainForm, c As Label)
        f.Label7 = c
    End Sub
    Friend Shared Sub SetFirstComboBox(f As MainForm, c As ComboBox)
        f.ComboBox1 = c
    End Sub
    Friend Shared Sub SetFirstComboLabel(f As MainForm, c As Label)
        f.Label5 = c
    End Sub
    Friend Shared Sub SetThirdTextBox(f As MainForm, c As TextBox)
        f.TextBox3 = c
    End Sub
    Friend Shared Sub SetFourthTextBox(f As MainForm, c As TextBox)
        f.TextBox4 = c
    End Sub
    Friend Shared Sub SetFourthTextLabel(f As MainForm, c As Label)
        f.Label6 = c
    End Sub
    Friend Shared Sub SetSecondLabel(f As MainForm, c As Label)
        f.Label2 = c
    End Sub
    Friend Shared Sub SetFourthButton(f As MainForm, c As Button)
        f.Button4 = c
    End Sub
    Friend Shared Sub SetThirdButton(f As MainForm, c As Button)
        f.Button3 = c
    End Sub
    Friend Shared Sub SetFifthButton(f As MainForm, c As Button)
        f.Button5 = c
    End Sub
    Friend Shared Sub SetThirdPanel(f As MainForm, c As Panel)
        f.Panel3 = c
    End Sub
    Friend Shared Sub SetFourthLabel(f As MainForm, c As Label)
        f.Label4 = c
    End Sub
    Friend Shared Sub SetEleventhLabel(f As MainForm, c As Label)
        f.Label11 = c
    End Sub
    Friend Shared Sub SetSecondButton(f As MainForm, c As Button)
        f.Button2 = c
    End Sub
    Friend Shared Sub SetSecondPanel(f As MainForm, c As Panel)
        f.Panel2 = c
    End Sub
    Friend Shared Sub ConfigureWorker1(f As MainForm, c As BackgroundWorker)
        f.BackgroundWorker2 = c
    End Sub
    Friend Shared Sub SetGridContextMenu(f As MainForm, c As ContextMenuStrip)
        f.ContextMenuStrip1 = c
    End Sub
    Friend Shared Sub SetDeleteToolStripItem(f As MainForm, c As ToolStripMenuItem)
        f.删除ToolStripMenuItem = c
    End Sub
    Friend Shared Sub ConfigureWorker2(f As MainForm, c As BackgroundWorker)
        f.BackgroundWorker1 = c
    End Sub
    Friend Shared Sub ConfigureWorker3(f As MainForm, c As BackgroundWorker)
        f.BackgroundWorker3 = c
    End Sub
    Friend Shared Sub ConfigureWorker4(f As MainForm, c As BackgroundWorker)
        f.BackgroundWorker4 = c
    End Sub
    Friend Shared Sub ConfigureToolTip(f As MainForm, c As ToolTip)
        f.ToolTip1 = c
    End Sub
    Friend Shared Sub SetFirstPanel(f As MainForm, c As Panel)
        f.Panel1 = c
    End Sub
    Friend Shared Sub SetItemListView(f As MainForm, c As ListView)
        f.ListView1 = c
    End Sub
    Friend Shared Sub ConfigureColumnHeader(f As MainForm, c As ColumnHeader)
        f.ColumnHeader1 = c
    End Sub
    Friend Shared Sub SetSecondTextBox(f As MainForm, c As TextBox)
        f.TextBox2 = c
    End Sub
    Friend Shared Sub SetFifthPanel(f As MainForm, c As Panel)
        f.Panel5 = c
    End Sub
    Friend Shared Sub SetRecordGrid(f As MainForm, c As DataGridView)
        f.DataGridView1 = c
    End Sub
    Friend Shared Sub SetProgressIndicator(f As MainForm, c As Utilities2.ProgressIndicator)
        f.MyProgress1 = c
    End Sub
    Friend Shared Function GetMainTextBox(f As MainForm) As TextBox
        Return f.TextBox1
    End Function
    Friend Shared Function GetComponents(f As MainForm) As ContextMenuStrip
        Return f.ContextMenuStrip2
    End Function
    Friend Shared Function GetCutMenuItem(f As MainForm) As ToolStripMenuItem
        Return f.剪切ToolStripMenuItem1
    End Function
    Friend Shared Function GetCopyMenuItem(f As MainForm) As ToolStripMenuItem
        Return f.复制ToolStripMenuItem1
    End Function
    Friend Shared Function GetPasteMenuItem(f As MainForm) As ToolStripMenuItem
        Return f.粘贴ToolStripMenuItem1
    End Function
    Friend Shared Function GetMenuSeparator(f As MainForm) As ToolStripSeparator
        Return f.ToolStripSeparator1
    End Function
    Friend Shared Function GetSelectAllMenuItem(f As MainForm) As ToolStripMenuItem
        Return f.全选ToolStripMenuItem1
    End Function
    Friend Shared Function GetDeleteMenuItem(f As MainForm) As ToolStripMenuItem
        Return f.删除ToolStripMenuItem1
    End Function
    Friend Shared Function GetSecondComboBox(f As MainForm) As ComboBox
        Return f.ComboBox2
    End Function
    Friend Shared Function GetSecondComboLabel(f As MainForm) As Label
        Return f.Label7
    End Function
    Friend Shared Function GetFirstComboBox(f As MainForm) As ComboBox
        Return f.ComboBox1
    End Function
    Friend Shared Function GetFirstComboLabel(f As MainForm) As Label
        Return f.Label5
    End Function
    Friend Shared Function GetThirdTextBox(f As MainForm) As TextBox
        Return f.TextBox3
    End Function
    Friend Shared Function GetFourthTextBox(f As MainForm) As TextBox
        Return f.TextBox4
    End Function
    Friend Shared Function GetFourthTextLabel(f As MainForm) As Label
        Return f.Label6
    End Function
    Friend Shared Function GetSecondLabel(f As MainForm) As Label
        Return f.Label2
    End Function
    Friend Shared Function GetFourthButton(f As MainForm) As Button
        Return f.Button4
    End Function
    Friend Shared Function GetButton3Control(f As MainForm) As Button
        Return f.Button3
    End Function
    Friend Shared Function GetButton5Control(f As MainForm) As Button
        Return f.Button5
    End Function
    Friend Shared Function GetButton2Control(f As MainForm) As Button
        Return f.Button2
    End Function
    Friend Shared Function GetThirdPanel(f As MainForm) As Panel
        Return f.Panel3
    End Function
    Friend Shared Function GetLabel4Control(f As MainForm) As Label
        Return f.Label4
    End Function
    Friend Shared Function GetLabel11Control(f As MainForm) As Label
        Return f.Label11
    End Function
    Friend Shared Function GetSecondPanel(f As MainForm) As Panel
        Return f.Panel2
    End Function
    Friend Shared Function GetGridContextMenu(f As MainForm) As ContextMenuStrip
        Return f.ContextMenuStrip1
    End Function
    Friend Shared Function GetDeleteMenuItem2(f As MainForm) As ToolStripMenuItem
        Return f.删除ToolStripMenuItem
    End Function
    Friend Shared Function GetFirstPanel(f As MainForm) As Panel
        Return f.Panel1
    End Function
    Friend Shared Function GetRecordListView(f As MainForm) As ListView
        Return f.ListView1
    End Function
    Friend Shared Function GetLoadedRecords(f As MainForm) As ColumnHeader
        Return f.ColumnHeader1
    End Function
    Friend Shared Function GetSearchTextBox(f As MainForm) As TextBox
        Return f.TextBox2
    End Function
    Friend Shared Function GetFifthPanel(f As MainForm) As Panel
        Return f.Panel5
    End Function
    Friend Shared Function GetRecordGrid(f As MainForm) As DataGridView
        Return f.DataGridView1
    End Function
    Friend Shared Function GetLoadProgress(f As MainForm) As Utilities2.ProgressIndicator
        Return f.MyProgress1
    End Function
    Friend Shared Function GetFormState(f As MainForm) As BackgroundWorker
        Return f.BackgroundWorker1
    End Function
    Friend Shared Function GetPendingRows(f As MainForm) As BackgroundWorker
        Return f.BackgroundWorker2
    End Function
    Friend Shared Function GetCachedRows(f As MainForm) As BackgroundWorker
        Return f.BackgroundWorker3
    End Function
    Friend Shared Function GetAdditionalValue(f As MainForm) As BackgroundWorker
        Return f.BackgroundWorker4
    End Function
    Friend Shared Sub SuspendControlLayout(c As Control)
        c.SuspendLayout()
    End Sub
    Friend Shared Sub ResumeControlLayout(c As Control, b As Boolean)
        c.ResumeLayout(b)
    End Sub
    Friend Shared Sub PerformControlLayout(c As Control)
        c.PerformLayout()
    End Sub
    Friend Shared Sub BeginInitialize(c As ISupportInitialize)
        c.BeginInit()
    End Sub
    Friend Shared Sub EndSupportInit(c As ISupportInitialize)
        c.EndInit()
    End Sub
    Friend Shared Sub SetControlContextMenu(c As Control, m As ContextMenuStrip)
        c.ContextMenuStrip = m
    End Sub
    Friend Shared Sub SetControlLocation(c As Control, p As Point)
        c.Location = p
    End Sub
    Friend Shared Sub SetControlName(c As Control, s As String)
        c.Name = s
    End Sub
    Friend Shared Sub SetControlSize(c As Control, s As Size)
        c.Size = s
    End Sub
    Friend Shared Sub SetControlTabIndex(c As Control, i As Integer)
        c.TabIndex = i
    End Sub
    Friend Shared Sub SetControlBackColor(c As Control, v As Color)
        c.BackColor = v
    End Sub
    Friend Shared Sub SetControlForeColor(c As Control, v As Color)
        c.ForeColor = v
    End Sub
    Friend Shared Sub SetControlDock(c As Control, v As DockStyle)
        c.Dock = v
    End Sub
    Friend Shared Sub SetControlFont(c As Control, v As Font)
        c.Font = v
    End Sub
    Friend Shared Sub SetControlVisible(c As Control, v As Boolean)
        c.Visible = v
    End Sub
    Friend Shared Sub SetControlBackgroundImage(c As Control, v As Object)
        c.BackgroundImage = CType(v, Image)
    End Sub
    Friend Shared Sub SetLabelText(c As Control, s As String)
        c.Text = s
    End Sub
    Friend Shared Sub SetLabelAutoSize(c As Label, v As Boolean)
        c.AutoSize = v
    End Sub
    Friend Shared Sub SetLabelTextAlign(c As Label, v As ContentAlignment)
        c.TextAlign = v
    End Sub
    Friend Shared Sub SetShortcutsEnabled(c As TextBox, v As Boolean)
        c.ShortcutsEnabled = v
    End Sub
    Friend Shared Sub SetFormattingEnabled(c As ComboBox, v As Boolean)
        c.FormattingEnabled = v
    End Sub
    Friend Shared Function GetComboBoxItems(c As ComboBox) As ComboBox.ObjectCollection
        Return c.Items
    End Function
    Friend Shared Sub AddComboBoxItems(c As ComboBox.ObjectCollection, v As Object())
        c.AddRange(v)
    End Sub
    Friend Shared Function GetToolStripItems(c As ToolStrip) As ToolStripItemCollection
        Return c.Items
    End Function
    Friend Shared Sub AddToolStripItems(c As ToolStripItemCollection, v As ToolStripItem())
        c.AddRange(v)
    End Sub
    Friend Shared Sub SetToolStripItemName(c As ToolStripItem, s As String)
        c.Name = s
    End Sub
    Friend Shared Sub SetToolStripItemSize(c As ToolStripItem, s As Size)
        c.Size = s
    End Sub
    Friend Shared Sub SetToolStripItemText(c As ToolStripItem, s As String)
        c.Text = s
    End Sub
    Friend Shared Function GetTransparentColor() As Color
        Return Color.Transparent
    End Function
    Friend Shared Function GetControlTextColor() As Color
        Return SystemColors.ControlText
    End Function
    Friend Shared Function GetBlueColor() As Color
        Return Color.Blue
    End Function
    Friend Shared Function GetWhiteColor() As Color
        Return Color.White
    End Function
    Friend Shared Function GetGradientActiveCaptionColor() As Color
        Return SystemColors.GradientActiveCaption
    End Function
    Friend Shared Function MakeColorFromRgb(r As Integer, g As Integer, b As Integer) As Color
        Return Color.FromArgb(r, g, b)
    End Function
    Friend Shared Sub SetButtonBackColor(c As Button, v As Color)
        c.BackColor = v
    End Sub
    Friend Shared Sub SetButtonFlatStyle(c As Button, v As FlatStyle)
        c.FlatStyle = v
    End Sub
    Friend Shared Sub SetButtonCaption(c As Button, s As String)
        c.Text = s
    End Sub
    Friend Shared Sub SetButtonUseVisualStyleBackColor(c As Button, v As Boolean)
        c.UseVisualStyleBackColor = v
    End Sub
    Friend Shared Function GetControlChildren(c As Control) As Control.ControlCollection
        Return c.Controls
    End Function
    Friend Shared Sub AddControlToCollection(c As Control.ControlCollection, v As Control)
        c.Add(v)
    End Sub
    Friend Shared Function GetListViewColumns(c As ListView) As ListView.ColumnHeaderCollection
        Return c.Columns
    End Function
    Friend Shared Sub AddListViewColumns(c As ListView.ColumnHeaderCollection, v As ColumnHeader())
        c.AddRange(v)
    End Sub
    Friend Shared Sub SetListViewFullRowSelect(c As ListView, v As Boolean)
        c.FullRowSelect = v
    End Sub
    Friend Shared Sub SetListViewShowItemToolTips(c As ListView, v As Boolean)
        c.ShowItemToolTips = v
    End Sub
    Friend Shared Sub SetListViewSorting(c As ListView, v As SortOrder)
        c.Sorting = v
    End Sub
    Friend Shared Sub SetListViewCompatibleStateImageBehavior(c As ListView, v As Boolean)
        c.UseCompatibleStateImageBehavior = v
    End Sub
    Friend Shared Sub SetListViewView(c As ListView, v As View)
        c.View = v
    End Sub
    Friend Shared Sub SetColumnHeaderCaption(c As ColumnHeader, s As String)
        c.Text = s
    End Sub
    Friend Shared Sub SetColumnHeaderWidth(c As ColumnHeader, v As Integer)
        c.Width = v
    End Sub
    Friend Shared Sub SetGridAllowUserToAddRows(c As DataGridView, v As Boolean)
        c.AllowUserToAddRows = v
    End Sub
    Friend Shared Sub SetGridAllowUserToDeleteRows(c As DataGridView, v As Boolean)
        c.AllowUserToDeleteRows = v
    End Sub
    Friend Shared Sub SetGridAllowUserToResizeRows(c As DataGridView, v As Boolean)
        c.AllowUserToResizeRows = v
    End Sub
    Friend Shared Sub SetCellStyleBackColor(c As DataGridViewCellStyle, v As Color)
        c.BackColor = v
    End Sub
    Friend Shared Sub SetGridAlternatingRowsCellStyle(c As DataGridView, v As DataGridViewCellStyle)
        c.AlternatingRowsDefaultCellStyle = v
    End Sub
    Friend Shared Sub SetGridBackgroundColor(c As DataGridView, v As Color)
        c.BackgroundColor = v
    End Sub
    Friend Shared Sub SetGridBorderStyle(c As DataGridView, v As BorderStyle)
        c.BorderStyle = v
    End Sub
    Friend Shared Sub SetGridClipboardCopyMode(c As DataGridView, v As DataGridViewClipboardCopyMode)
        c.ClipboardCopyMode = v
    End Sub
    Friend Shared Sub SetGridColumnHeadersHeight(c As DataGridView, v As Integer)
        c.ColumnHeadersHeight = v
    End Sub
    Friend Shared Sub SetGridColumnHeadersHeightSizeMode(c As DataGridView, v As DataGridViewColumnHeadersHeightSizeMode)
        c.ColumnHeadersHeightSizeMode = v
    End Sub
    Friend Shared Sub SetGridColor(c As DataGridView, v As Color)
        c.GridColor = v
    End Sub
    Friend Shared Sub SetGridMultiSelect(c As DataGridView, v As Boolean)
        c.MultiSelect = v
    End Sub
    Friend Shared Sub SetGridReadOnly(c As DataGridView, v As Boolean)
        c.ReadOnly = v
    End Sub
    Friend Shared Function GetGridRowTemplate(c As DataGridView) As DataGridViewRow
        Return c.RowTemplate
    End Function
    Friend Shared Sub SetGridRowHeight(c As DataGridViewRow, v As Integer)
        c.Height = v
    End Sub
    Friend Shared Sub SetGridSelectionMode(c As DataGridView, v As DataGridViewSelectionMode)
        c.SelectionMode = v
    End Sub
    Friend Shared Sub SendLongToTarget(c As Utilities2.ProgressIndicator, v As Long)
        c.Value = v
    End Sub
    Friend Shared Sub SendTextToTarget(c As Utilities2.ProgressIndicator, s As String)
        c.Text = s
    End Sub
    Friend Shared Sub SendMessageToTarget(c As Utilities2.ProgressIndicator, s As String)
        c.ProgressText = s
    End Sub
    Friend Shared Sub SendObjectToTarget(c As Utilities2.ProgressIndicator, host As Control)
        c.Location = New Point((host.ClientSize.Width - c.Width) \ 2, (host.ClientSize.Height - c.Height) \ 2)
    End Sub
    Friend Shared Sub ClearTarget(c As Utilities2.ProgressIndicator)
        c.Refresh()
    End Sub
    Friend Shared Sub SetContainerAutoScaleDimensions(c As ContainerControl, v As SizeF)
        c.AutoScaleDimensions = v
    End Sub
    Friend Shared Sub SetContainerAutoScaleMode(c As ContainerControl, v As AutoScaleMode)
        c.AutoScaleMode = v
    End Sub
    Friend Shared Sub SetFormClientSize(c As Form, v As Size)
        c.ClientSize = v
    End Sub
    Friend Shared Sub SetFormTitle(c As Form, s As String)
        c.Text = s
    End Sub
    Friend Shared Function GetDefaultAgentName() As String
        Return "快递出账易"
    End Function
    Friend Shared Function GetExpressAccountSuite(name As String) As Form
        Return Application.OpenForms(name)
    End Function
    Friend Shared Sub AddJvRecord(hub As Events.EventHub, h As Events.EventHub.ProgressHandler)
        hub.AddProgressHandler(h)
    End Sub
    Friend Shared Sub AddJuRecord(hub As Events.EventHub, h As Events.EventHub.StringEventHandler)
        hub.AddStatusHandler(h)
    End Sub
    Friend Shared Sub RemoveJvRecord(hub As Events.EventHub, h As Events.EventHub.ProgressHandler)
        hub.RemoveProgressHandler(h)
    End Sub
    Friend Shared Sub RemoveJuRecord(hub As Events.EventHub, h As Events.EventHub.StringEventHandler)
        hub.RemoveStatusHandler(h)
    End Sub
    Friend Shared Sub ExecutePendingUpdate(f As MainForm)
        f.HandleNoOpEvent()
    End Sub
    Friend Shared Sub ExecutePendingRefresh(f As MainForm)
        f.HandleNoOpEventAlt()
    End Sub
    Friend Shared Sub SetWorkerReportsProgress(w As BackgroundWorker, v As Boolean)
        w.WorkerReportsProgress = v
    End Sub
    Friend Shared Sub SetWorkerSupportsCancellation(w As BackgroundWorker, v As Boolean)
        w.WorkerSupportsCancellation = v
    End Sub
    Friend Shared Function IsWorkerBusy(w As BackgroundWorker) As Boolean
        Return w.IsBusy
    End Function
    Friend Shared Sub StartWorker(w As BackgroundWorker)
        w.RunWorkerAsync()
    End Sub
    Friend Shared Function IsDigitChar(c As Char) As Boolean
        Return Char.IsDigit(c)
    End Function
    Friend Shared Function GetKeyPressChar(e As KeyPressEventArgs) As Char
        Return e.KeyChar
    End Function
    Friend Shared Sub SetKeyPressHandled(e As KeyPressEventArgs, v As Boolean)
        e.Handled = v
    End Sub
    Friend Shared Function CompareStringsWithMode(a As Object, b As Object, textCompare As Boolean) As Integer
        Return Global.Microsoft.VisualBasic.CompilerServices.Operators.CompareString(CStr(a), CStr(b), textCompare)
    End Function
    Friend Shared Function ConvertCharToString(c As Char) As String
        Return CStr(c)
    End Function
    Friend Shared Function FindSubstringPosition(s As String, part As String, m As CompareMethod) As Integer
        Return InStr(s, part, m)
    End Function
    Friend Shared Function GetTextBoxText(c As TextBox) As String
        Return c.Text
    End Function
    Friend Shared Sub SetTextBoxText(c As TextBox, v As Object)
        c.Text = CStr(v)
    End Sub
    Friend Shared Function GetComboBoxText(c As ComboBox) As String
        Return c.Text
    End Function
    Friend Shared Sub SetComboBoxText(c As ComboBox, v As Object)
        c.Text = CStr(v)
    End Sub
    Friend Shared Function GetStringLength(s As String) As Integer
        Return Len(s)
    End Function
    Friend Shared Function TrimString(v As Object) As String
        Return Trim(CStr(v))
    End Function
    Friend Shared Function TrimText(v As Object) As String
        Return Trim(CStr(v))
    End Function
    Friend Shared Function ConcatStrings(v As String()) As String
        Return String.Concat(v)
    End Function
    Friend Shared Function ConvertIntToString(v As Integer) As String
        Return CStr(v)
    End Function
    Friend Shared Function ConvertDoubleToString(v As Double) As String
        Return CStr(v)
    End Function
    Friend Shared Function ParseDoubleValue(s As String) As Double
        Return Val(s)
    End Function
    Friend Shared Function ToInt64Value(v As Object) As Long
        Return CLng(v)
    End Function
    Friend Shared Function ToStringValue(v As Object) As String
        Return CStr(v)
    End Function
    Friend Shared Function ToDoubleValue(v As Object) As Double
        Return CDbl(v)
    End Function
    Friend Shared Sub SetGridDataSource(c As DataGridView, v As Object)
        c.DataSource = v
    End Sub
    Friend Shared Function GetGridRowCount(c As DataGridView) As Integer
        Return c.Rows.Count
    End Function
    Friend Shared Function GetCurrentCell(c As DataGridView) As DataGridViewCell
        Return c.CurrentCell
    End Function
    Friend Shared Function GetCellRowIndex(c As DataGridViewCell) As Integer
        Return c.RowIndex
    End Function
    Friend Shared Function GetRows(c As DataGridView) As DataGridViewRowCollection
        Return c.Rows
    End Function
    Friend Shared Function GetRowAt(c As DataGridViewRowCollection, i As Integer) As DataGridViewRow
        Return c(i)
    End Function
    Friend Shared Function GetRowCells(c As DataGridViewRow) As DataGridViewCellCollection
        Return c.Cells
    End Function
    Friend Shared Function GetCellAt(c As DataGridViewCellCollection, i As Integer) As DataGridViewCell
        Return c(i)
    End Function
    Friend Shared Function GetCellValue(c As DataGridViewCell) As Object
        Return c.Value
    End Function
    Friend Shared Function GetListViewItems(c As ListView) As ListView.ListViewItemCollection
        Return c.Items
    End Function
    Friend Shared Sub ClearListViewItems(c As ListView.ListViewItemCollection)
        c.Clear()
    End Sub
    Friend Shared Sub AddListViewItem(c As ListView.ListViewItemCollection, v As ListViewItem)
        c.Add(v)
    End Sub
    Friend Shared Function GetArrayUpperBound(a As Object, d As Integer) As Integer
        Return UBound(CType(a, Array), d)
    End Function
    Friend Shared Function GetListViewSelectedItems(c As ListView) As ListView.SelectedListViewItemCollection
        Return c.SelectedItems
    End Function
    Friend Shared Function GetSelectedItemCount(c As ListView.SelectedListViewItemCollection) As Integer
        Return c.Count
    End Function
    Friend Shared Function GetSelectedItemAt(c As ListView.SelectedListViewItemCollection, i As Integer) As ListViewItem
        Return c(i)
    End Function
    Friend Shared Function GetListViewItemSubItems(c As ListViewItem) As ListViewItem.ListViewSubItemCollection
        Return c.SubItems
    End Function
    Friend Shared Function GetSubItemAt(c As ListViewItem.ListViewSubItemCollection, i As Integer) As ListViewItem.ListViewSubItem
        Return c(i)
    End Function
    Friend Shared Function GetSubItemText(c As ListViewItem.ListViewSubItem) As String
        Return c.Text
    End Function
    Friend Shared Function InvokeControlDelegate(c As Control, d As [Delegate], args As Object()) As Object
        Return c.Invoke(d, args(0), EventArgs.Empty)
    End Function
    Friend Shared Function ShowFormDialog(f As Form) As DialogResult
        Return f.ShowDialog()
    End Function
    Friend Shared Sub SendKeystrokes(s As String)
        SendKeys.Send(s)
    End Sub
    Friend Shared Sub SetAutoCompleteMode(c As ComboBox, v As AutoCompleteMode)
        c.AutoCompleteMode = v
    End Sub
    Friend Shared Sub SetAutoCompleteSource(c As ComboBox, v As AutoCompleteSource)
        c.AutoCompleteSource = v
    End Sub
    Friend Shared Function ConvertToLyValue(v As Object) As DataTable
        Return MySqlDataHelper.GetDataTable(v)
    End Function
    Friend Shared Function ConvertToLyPlainValue(v As Object) As DataTable
        Return MySqlDataHelper.FetchDataTable(v)
    End Function
    Friend Shared Function IsWithinRange(l As Object, r As Double, s As Double) As Boolean
        Return MySqlDataHelper.BuildAndRunRecordQuery(l, r, s)
    End Function
    Friend Shared Function CheckCellValue(v As Object) As Boolean
        Return MySqlDataHelper.SaveRecordWithParameters(v)
    End Function
    Friend Shared Function IsLongValid(id As Long) As Boolean
        Return MySqlDataHelper.HasRowsForId(id)
    End Function
    Friend Shared Function IsValueValid(v As Object) As Boolean
        Return MySqlDataHelper.RunRecordCommand(v)
    End Function
    Friend Shared Function IsOutOfRange(l As Object, r As Double, s As Double) As Boolean
        Return MySqlDataHelper.CheckRowExists(l, r, s)
    End Function
    Friend Shared Function IsEmptyValue(v As Object) As Boolean
        Return MySqlDataHelper.HasMatchingRows(v)
    End Function

End Class
End Namespace
