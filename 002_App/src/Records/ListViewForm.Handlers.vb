' Fills a list and a grid from background searches and opens a record editor from the grid. Enter
' in TextBox1 starts BackgroundWorker1; the work handler OnListRowsWork stores a key array in
' _rowData and a success flag in _isBusy, and OnRowsLoaded reads both to build one ListView row
' per key. Enter in TextBox2, or OnContextMenuOpening, starts BackgroundWorker2; OnLoadRowsWork
' queries a DataTable from that box's trimmed text and marshals it to the UI thread, where it
' becomes DataGridView1's DataSource. LoadDetails turns the current grid row into a TimingState
' through ReadRecord. The shared helpers at the end each wrap one framework call or field access
' and cast an Object target.
Namespace Records
Partial Friend Class ListViewForm
    Inherits System.Windows.Forms.Form


#Region "1 事件"

    ''' <summary>
    ''' Exports DataGridView1 through ExportGridWithDialog, using one resource string as the title
    ''' and another as the file name. Only when the export returns True does a second modal
    ''' DraggableForm open, built from two more resource strings.
    ''' </summary>
    Private Sub OnFormLoad(ByVal sender As Object, ByVal e As EventArgs)
        Dim dem As App.Dialogs.DraggableForm
        Dim flag As Boolean
        Dim grid As Object = GetGrid(Me)
        Dim title As Object = GetStringResource(26216)
        Dim fileName As String = DirectCast(GetStringResource(3540), String)
        flag = DataExport2.ExportHelper.ExportGridWithDialog(grid, DirectCast(title, String), fileName)
        If flag Then
            dem = New App.Dialogs.DraggableForm(DirectCast(GetStringResource(26228), String), DirectCast(GetStringResource(3332), String))
            Me.ShowDialogResult(dem)
        End If
    End Sub

    ''' <summary>
    ''' Each edit menu handler sends the key sequence held in a string resource through SendKeys, so
    ''' the edit lands on whichever control has focus, not on a fixed control.
    ''' </summary>
    Private Sub OnCutClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SendKeystrokes(GetStringResource(23744))
    End Sub

    Private Sub OnCopyClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SendKeystrokes(GetStringResource(23752))
    End Sub

    Private Sub OnPasteClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SendKeystrokes(GetStringResource(23760))
    End Sub

    Private Sub OnSelectAllClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SendKeystrokes(GetStringResource(23768))
    End Sub

    Private Sub OnDeleteClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SendKeystrokes(GetStringResource(23776))
    End Sub

#Region "查找订单"

    ''' <summary>
    ''' Starts the key search for TextBox1 and returns at the first failed guard. The key must be
    ''' Enter (character 13), the trimmed text must not be empty, and BackgroundWorker1 must be
    ''' idle.
    ''' </summary>
    Private Sub OnListKeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim flag As Boolean
        flag = GetKeyChar(e) = ChrW(13)
        If Not flag Then
            Return
        End If
        ' Marking the key handled stops the TextBox from processing Enter itself once the search
        ' takes it over.
        SetKeyHandled(e, True)
        ' CompareString returns 0 only for equal strings and treats Nothing as empty, so a box
        ' holding "   " trims to "" and the search stops here.
        flag = Not (CompareTextWithMode(TrimText(GetTextBoxText(GetSearchBox(Me))), "", False) = 0)
        If Not flag Then
            Return
        End If
        ' The worker flags are set on every call, before the busy check, so they are in place
        ' whenever RunWorkerAsync runs.
        SetWorkerReportsProgress(GetNamedValueC(Me), True)
        SetWorkerSupportsCancellation(GetNamedValueC(Me), True)
        ' RunWorkerAsync throws InvalidOperationException on a worker that is already running, so
        ' a second Enter during a search just returns.
        flag = Not IsWorkerBusy(GetNamedValueC(Me))
        If Not flag Then
            Return
        End If
        ' TextBox1 stays disabled until OnRowsLoaded turns it back on, whether or not any rows
        ' were read.
        SetControlEnabled(GetSearchBox(Me), False)
        SetProgressValue(GetProgressBar(Me), 0L)
        SetProgressText(GetProgressBar(Me), GetStringResource(26188))
        ExecuteTaskStep(GetProgressBar(Me))
        SetProgressVisible(GetProgressBar(Me), True)
        StartWorker(GetNamedValueC(Me))
    End Sub

    ''' <summary>
    ''' Rebuilds ListView1 from the _rowData and _isBusy values that OnListRowsWork stored. The list
    ''' is cleared first, so each search replaces the previous result instead of appending to it.
    ''' </summary>
    Private Sub OnRowsLoaded(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Dim i As Long
        Dim count As Long
        Dim rec As z.ChartDataRecord
        Dim tmpLi As ListViewItem
        Dim flag As Boolean

        ClearListItems(GetListItems(GetListView(Me)))
        flag = _isBusy
        ' When the read flag is False the loop is skipped, and the list is left empty after the
        ' Clear above.
        If flag Then
            ' UBound of dimension 1 is the last index, and the loop includes it. With three keys,
            ' count is 2 and i runs 0, 1, 2. An empty array gives -1, so no rows are added.
            count = GetArrayUpperBound(_rowData, 1)
            For i = 0 To count
                ' DoEvents lets the window handle its pending messages between rows while a long
                ' list is being filled.
                PumpMessages()
                ' The key string becomes the item's first column. Its sub-items then follow in a
                ' fixed order: CurrentValue, PreviousValue, then a status text.
                tmpLi = New ListViewItem(DirectCast(DirectCast(_rowData, Object())(CInt(i)), String))
                rec = New z.ChartDataRecord()
                ' This assignment replaces the instance created on the previous line, so CurrentValue and
                ' PreviousValue come only from the lookup result.
                rec = DirectCast(LookupFieldValueIndexed(DirectCast(_rowData, Object())(CInt(i)), GetLookupSourceA(Me), GetLookupSourceB(Me)), z.ChartDataRecord)
                AddSubItemText(GetSubItems(tmpLi), FormatLong(rec.CurrentValue))
                AddSubItemText(GetSubItems(tmpLi), FormatDouble(rec.PreviousValue))
                ' CheckExists on the key picks one of two resource strings for the last column.
                flag = IsValidEntry(DirectCast(_rowData, Object())(CInt(i)))
                If flag Then
                    AddSubItemText(GetSubItems(tmpLi), GetStringResource(13134))
                Else
                    AddSubItemText(GetSubItems(tmpLi), GetStringResource(12904))
                End If
                AddListItem(GetListItems(GetListView(Me)), tmpLi)
            Next
        End If

        ' These two steps run on every completion, so the progress indicator is hidden and
        ' TextBox1 re-enabled even when nothing was loaded.
        SetProgressVisible(GetProgressBar(Me), False)
        SetControlEnabled(GetSearchBox(Me), True)
    End Sub

    ''' <summary>
    ''' Runs the same guards and progress setup as OnSearchKeyPress, for TextBox2 and
    ''' BackgroundWorker2, without the Enter check. It does not disable TextBox2.
    ''' </summary>
    Private Sub OnContextMenuOpening(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim flag As Boolean
        flag = Not (CompareTextWithMode(TrimText(GetTextBoxText(GetSecondSearchBox(Me))), "", False) = 0)
        If Not flag Then
            Return
        End If
        SetWorkerReportsProgress(GetNamedValueD(Me), True)
        SetWorkerSupportsCancellation(GetNamedValueD(Me), True)
        flag = Not IsWorkerBusy(GetNamedValueD(Me))
        If Not flag Then
            Return
        End If
        SetProgressValue(GetProgressBar(Me), 0L)
        SetProgressText(GetProgressBar(Me), GetStringResource(26188))
        ExecuteTaskStep(GetProgressBar(Me))
        SetProgressVisible(GetProgressBar(Me), True)
        StartWorker(GetNamedValueD(Me))
    End Sub

    ''' <summary>
    ''' Runs on a worker thread. The DataTable built from TextBox2's trimmed text goes into args(0),
    ''' and InvokeOnControl passes it to OnRowsAvailable as the sender. Control.Invoke waits until
    ''' the UI thread has bound the table.
    ''' </summary>
    Private Sub OnLoadRowsWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim target As ListViewForm = Me
        Dim handler As New System.EventHandler(AddressOf OnRowsAvailable)
        Dim args(0) As Object
        args(0) = LookupFieldValueSimple(TrimText(GetTextBoxText(GetSecondSearchBox(Me))))
        InvokeOnControl(target, handler, args)
    End Sub

    ''' <summary>
    ''' Only hides the progress indicator. The grid has already been bound from inside the work
    ''' handler.
    ''' </summary>
    Private Sub OnWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        SetProgressVisible(GetProgressBar(Me), False)
    End Sub

    ''' <summary>
    ''' Runs the TextBox2 search when Enter is pressed. It mirrors OnListKeyPress but uses
    ''' BackgroundWorker2 and leaves the box enabled.
    ''' </summary>
    Private Sub OnSearchKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim flag As Boolean
        flag = GetKeyChar(e) = ChrW(13)
        If Not flag Then
            Return
        End If
        SetKeyHandled(e, True)
        flag = Not (CompareTextWithMode(TrimText(GetTextBoxText(GetSecondSearchBox(Me))), "", False) = 0)
        If Not flag Then
            Return
        End If
        SetWorkerReportsProgress(GetNamedValueD(Me), True)
        SetWorkerSupportsCancellation(GetNamedValueD(Me), True)
        flag = Not IsWorkerBusy(GetNamedValueD(Me))
        If Not flag Then
            Return
        End If
        SetProgressValue(GetProgressBar(Me), 0L)
        SetProgressText(GetProgressBar(Me), GetStringResource(26188))
        ExecuteTaskStep(GetProgressBar(Me))
        SetProgressVisible(GetProgressBar(Me), True)
        StartWorker(GetNamedValueD(Me))
    End Sub

#End Region

#Region "查找订单-文本搜索"

    ''' <summary>
    ''' Opens RecordEditForm for the grid's current row. If there is no current cell, reading
    ''' RowIndex throws; the empty Catch keeps the freshly constructed TimingState, and its Caption
    ''' then decides whether the dialog opens.
    ''' </summary>
    Private Sub LoadDetails(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim oo As App.Models.TimingState
        Dim tb As App.Dialogs2.RecordEditForm
        Dim num As Long = -1
        Dim flag As Boolean

        oo = New App.Models.TimingState()
        Try
            num = GetCellRowIndex(GetCurrentCell(GetGrid(Me)))
            oo = DirectCast(FetchRowByKey(Me, num), App.Models.TimingState)
        Catch ex As Exception
        End Try

        ' ReadRecord sets Caption to "" when column 0 cannot be read, so a row whose first cell is
        ' DBNull or out of range opens no dialog.
        flag = Not (CompareTextWithMode(oo.Caption, "", False) = 0)
        If Not flag Then
            Return
        End If

        tb = New App.Dialogs2.RecordEditForm(oo)
        ShowDialogResult(tb)
    End Sub

    ''' <summary>
    ''' Copies columns 0 to 24 of one grid row into a new TimingState. Each column has its own Try,
    ''' so one bad cell only resets that field instead of losing the whole record.
    ''' </summary>
    Private Function ReadRecord(ByVal rowIndex As Long) As App.Models.TimingState
        Dim be As App.Models.TimingState

        be = New App.Models.TimingState()
        ' Text columns pass through CStr. A DBNull cell makes CStr throw InvalidCastException, and
        ' the field falls back to "".
        Try
            be.Caption = FormatObjectText(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetGrid(Me)), CInt(rowIndex))), 0)))
        Catch ex As Exception
            be.Caption = ""
        End Try

        Try
            be.Header = FormatObjectText(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetGrid(Me)), CInt(rowIndex))), 1)))
        Catch ex As Exception
            be.Header = ""
        End Try

        ' Columns 2 and 3 go through CDbl. A cell holding "12.5" gives 12.5 (under a culture that
        ' uses a period as the decimal point), while "abc" or DBNull throws and leaves 0.0.
        Try
            be.ScoreOne = ParseNumber(ToObjectValue(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetGrid(Me)), CInt(rowIndex))), 2))))
        Catch ex As Exception
            be.ScoreOne = 0.0R
        End Try

        Try
            be.ScoreTwo = ParseNumber(ToObjectValue(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetGrid(Me)), CInt(rowIndex))), 3))))
        Catch ex As Exception
            be.ScoreTwo = 0.0R
        End Try

        Try
            be.Suffix = FormatObjectText(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetGrid(Me)), CInt(rowIndex))), 4)))
        Catch ex As Exception
            be.Suffix = ""
        End Try

        Try
            be.Prefix = FormatObjectText(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetGrid(Me)), CInt(rowIndex))), 5)))
        Catch ex As Exception
            be.Prefix = ""
        End Try

        Try
            be.Tooltip = FormatObjectText(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetGrid(Me)), CInt(rowIndex))), 6)))
        Catch ex As Exception
            be.Tooltip = ""
        End Try

        Try
            be.Subtitle = FormatObjectText(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetGrid(Me)), CInt(rowIndex))), 7)))
        Catch ex As Exception
            be.Subtitle = ""
        End Try

        Try
            be.Footer = FormatObjectText(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetGrid(Me)), CInt(rowIndex))), 8)))
        Catch ex As Exception
            be.Footer = ""
        End Try

        ' Date columns 9, 10, 19 and 22 go through CDate. A cell that cannot be converted gets the
        ' current local time, not a sentinel, so such a row cannot be told apart from one stamped
        ' now.
        Try
            be.FirstCapturedAt = ParseDateValue(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetGrid(Me)), CInt(rowIndex))), 9)))
        Catch ex As Exception
            be.FirstCapturedAt = GetCurrentTime()
        End Try

        Try
            be.SecondCapturedAt = ParseDateValue(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetGrid(Me)), CInt(rowIndex))), 10)))
        Catch ex As Exception
            be.SecondCapturedAt = GetCurrentTime()
        End Try

        Try
            be.Placeholder = FormatObjectText(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetGrid(Me)), CInt(rowIndex))), 11)))
        Catch ex As Exception
            be.Placeholder = ""
        End Try

        Try
            be.Hint = FormatObjectText(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetGrid(Me)), CInt(rowIndex))), 12)))
        Catch ex As Exception
            be.Hint = ""
        End Try

        Try
            be.Description = FormatObjectText(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetGrid(Me)), CInt(rowIndex))), 13)))
        Catch ex As Exception
            be.Description = ""
        End Try

        Try
            be.Comment = FormatObjectText(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetGrid(Me)), CInt(rowIndex))), 14)))
        Catch ex As Exception
            be.Comment = ""
        End Try

        Try
            be.Notes = FormatObjectText(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetGrid(Me)), CInt(rowIndex))), 15)))
        Catch ex As Exception
            be.Notes = ""
        End Try

        Try
            be.Title = FormatObjectText(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetGrid(Me)), CInt(rowIndex))), 16)))
        Catch ex As Exception
            be.Title = ""
        End Try

        Try
            be.Heading = FormatObjectText(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetGrid(Me)), CInt(rowIndex))), 17)))
        Catch ex As Exception
            be.Heading = ""
        End Try

        Try
            be.ResourceValueA = FormatObjectText(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetGrid(Me)), CInt(rowIndex))), 18)))
        Catch ex As Exception
            be.ResourceValueA = ""
        End Try

        Try
            be.ThirdCapturedAt = ParseDateValue(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetGrid(Me)), CInt(rowIndex))), 19)))
        Catch ex As Exception
            be.ThirdCapturedAt = GetCurrentTime()
        End Try

        Try
            be.Summary = FormatObjectText(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetGrid(Me)), CInt(rowIndex))), 20)))
        Catch ex As Exception
            be.Summary = ""
        End Try

        Try
            be.ResourceValueB = FormatObjectText(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetGrid(Me)), CInt(rowIndex))), 21)))
        Catch ex As Exception
            be.ResourceValueB = ""
        End Try

        Try
            be.FourthCapturedAt = ParseDateValue(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetGrid(Me)), CInt(rowIndex))), 22)))
        Catch ex As Exception
            be.FourthCapturedAt = GetCurrentTime()
        End Try

        Try
            be.Tag = FormatObjectText(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetGrid(Me)), CInt(rowIndex))), 23)))
        Catch ex As Exception
            be.Tag = ""
        End Try

        Try
            be.Remark = FormatObjectText(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetGrid(Me)), CInt(rowIndex))), 24)))
        Catch ex As Exception
            be.Remark = ""
        End Try

        ' A rowIndex outside DataGridView1.Rows makes every read throw, so all text fields are "",
        ' numbers 0.0 and dates the current time.
        Return be
    End Function

#End Region

    ''' <summary>
    ''' All four table handlers cast sender to DataTable and rebind DataGridView1 to it. A sender of
    ''' any other type throws InvalidCastException.
    ''' </summary>
    Private Sub OnDataTableChanged(ByVal sender As Object, ByVal e As EventArgs)
        HandleTableUpdated(Me, DirectCast(sender, System.Data.DataTable), e)
    End Sub

    Private Sub OnDataTableRowChanged(ByVal sender As Object, ByVal e As EventArgs)
        HandleTableUpdated(Me, DirectCast(sender, System.Data.DataTable), e)
    End Sub

    Private Sub OnDataTableRowDeleted(ByVal sender As Object, ByVal e As EventArgs)
        HandleTableUpdated(Me, DirectCast(sender, System.Data.DataTable), e)
    End Sub

    Private Sub OnRowsAvailable(ByVal sender As Object, ByVal e As EventArgs)
        HandleTableUpdated(Me, DirectCast(sender, System.Data.DataTable), e)
    End Sub

#End Region

#Region "2 方法"

    ''' <summary>
    ''' Delegates application start-up to Startup2.Bootstrapper.Initialize.
    ''' </summary>
    Friend Shared Sub InitializeApplication()
        Startup2.Bootstrapper.Initialize()
    End Sub

    ''' <summary>
    ''' Both registration helpers cast their Object arguments. A target that is not a Form, or a
    ''' handler of the wrong delegate type, throws InvalidCastException here rather than when the
    ''' event fires.
    ''' </summary>
    Friend Shared Sub AddFormClosingHandler(ByVal target As Object, ByVal handler As Object)
        AddHandler DirectCast(target, System.Windows.Forms.Form).FormClosing, DirectCast(handler, System.Windows.Forms.FormClosingEventHandler)
    End Sub

    Friend Shared Sub AddLoadHandler(ByVal target As Object, ByVal handler As Object)
        AddHandler DirectCast(target, System.Windows.Forms.Form).Load, DirectCast(handler, System.EventHandler)
    End Sub

    Friend Shared Sub ShowForm(ByVal target As Object)
        TrackReference(target)
    End Sub

    ''' <summary>
    ''' Runs InitializeComponent again on the given form instance.
    ''' </summary>
    Friend Shared Sub RefreshForm(ByVal target As Object)
        DirectCast(target, ListViewForm).InitializeComponent()
    End Sub

    ''' <summary>
    ''' These helpers expect a List(Of WeakReference), or a single WeakReference for IsTargetAlive,
    ''' boxed as Object. RemoveRange throws when index plus count passes Count, and setting Capacity
    ''' below Count throws ArgumentOutOfRangeException.
    ''' </summary>
    Friend Shared Function GetCount(ByVal target As Object) As Integer
        Return DirectCast(target, System.Collections.Generic.List(Of WeakReference)).Count
    End Function

    Friend Shared Function GetCapacity(ByVal target As Object) As Integer
        Return DirectCast(target, System.Collections.Generic.List(Of WeakReference)).Capacity
    End Function

    Friend Shared Function IsTargetAlive(ByVal target As Object) As Boolean
        Return DirectCast(target, WeakReference).IsAlive
    End Function

    Friend Shared Sub RemoveWeakReferences(ByVal target As Object, ByVal index As Integer, ByVal count As Integer)
        DirectCast(target, System.Collections.Generic.List(Of System.WeakReference)).RemoveRange(index, count)
    End Sub

    Friend Shared Sub SetCapacity(ByVal target As Object, ByVal capacity As Integer)
        DirectCast(target, System.Collections.Generic.List(Of System.WeakReference)).Capacity = capacity
    End Sub

    Friend Shared Function ToObjectValue(ByVal value As Object) As Object
        Return value
    End Function

    ''' <summary>
    ''' Monitor.Exit throws SynchronizationLockException unless the calling thread holds the lock on
    ''' target.
    ''' </summary>
    Friend Shared Sub ExitMonitor(ByVal target As Object)
        System.Threading.Monitor.Exit(target)
    End Sub

    Friend Shared Sub DisposeObject(ByVal target As Object)
        DirectCast(target, IDisposable).Dispose()
    End Sub

    ''' <summary>
    ''' Calls the Dispose(Boolean) overload directly, with the caller choosing the disposing
    ''' argument.
    ''' </summary>
    Friend Shared Sub DisposeForm(ByVal target As Object, ByVal disposing As Boolean)
        DirectCast(target, ListViewForm).Dispose(disposing)
    End Sub

    Friend Shared Function ResolveType(ByVal handle As RuntimeTypeHandle) As Type
        Return Type.GetTypeFromHandle(handle)
    End Function

    ''' <summary>
    ''' Each setter assigns one of the form's component fields from an Object, casting to that
    ''' field's control type.
    ''' </summary>
    Friend Shared Sub SetContextMenu(ByVal target As Object, ByVal value As Object)
        DirectCast(target, ListViewForm).ContextMenuStrip1 = DirectCast(value, System.Windows.Forms.ContextMenuStrip)
    End Sub

    Friend Shared Sub SetViewDetailsMenuItem(ByVal target As Object, ByVal value As Object)
        DirectCast(target, ListViewForm).查看详细信息ToolStripMenuItem = DirectCast(value, System.Windows.Forms.ToolStripMenuItem)
    End Sub

    Friend Shared Sub SetDataWorker(ByVal target As Object, ByVal value As Object)
        DirectCast(target, ListViewForm).BackgroundWorker1 = DirectCast(value, System.ComponentModel.BackgroundWorker)
    End Sub

    Friend Shared Sub SetLoadWorker(ByVal target As Object, ByVal value As Object)
        DirectCast(target, ListViewForm).BackgroundWorker2 = DirectCast(value, System.ComponentModel.BackgroundWorker)
    End Sub

    Friend Shared Sub SetDetailWorker(ByVal target As Object, ByVal value As Object)
        DirectCast(target, ListViewForm).BackgroundWorker3 = DirectCast(value, System.ComponentModel.BackgroundWorker)
    End Sub

    Friend Shared Sub SetListContextMenu(ByVal target As Object, ByVal value As Object)
        DirectCast(target, ListViewForm).ContextMenuStrip2 = DirectCast(value, System.Windows.Forms.ContextMenuStrip)
    End Sub

    Friend Shared Sub SetCutMenuItem(ByVal target As Object, ByVal value As Object)
        DirectCast(target, ListViewForm).剪切ToolStripMenuItem1 = DirectCast(value, System.Windows.Forms.ToolStripMenuItem)
    End Sub

    Friend Shared Sub SetCopyMenuItem(ByVal target As Object, ByVal value As Object)
        DirectCast(target, ListViewForm).复制ToolStripMenuItem1 = DirectCast(value, System.Windows.Forms.ToolStripMenuItem)
    End Sub

    Friend Shared Sub SetPasteMenuItem(ByVal target As Object, ByVal value As Object)
        DirectCast(target, ListViewForm).粘贴ToolStripMenuItem1 = DirectCast(value, System.Windows.Forms.ToolStripMenuItem)
    End Sub

    Friend Shared Sub SetMenuSeparator(ByVal target As Object, ByVal value As Object)
        DirectCast(target, ListViewForm).ToolStripSeparator1 = DirectCast(value, System.Windows.Forms.ToolStripSeparator)
    End Sub

    Friend Shared Sub SetSelectAllMenuItem(ByVal target As Object, ByVal value As Object)
        DirectCast(target, ListViewForm).全选ToolStripMenuItem1 = DirectCast(value, System.Windows.Forms.ToolStripMenuItem)
    End Sub

    Friend Shared Sub SetDeleteMenuItem(ByVal target As Object, ByVal value As Object)
        DirectCast(target, ListViewForm).删除ToolStripMenuItem1 = DirectCast(value, System.Windows.Forms.ToolStripMenuItem)
    End Sub

    ''' <summary>
    ''' keys starts as Nothing; whatever ReadStringRows leaves in it becomes _rowData, and its
    ''' Boolean result becomes _isBusy. OnRowsLoaded reads both, so they must be written before the
    ''' worker completes.
    ''' </summary>
    Private Sub OnListRowsWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim keys As String() = Nothing
        _isBusy = Database2.DataAccess16.ReadStringRows(keys, GetLookupSourceA(Me), GetLookupSourceB(Me))
        _rowData = keys
    End Sub

    Friend Shared Function GetGrid(ByVal target As Object) As DataGridView
        Return DirectCast(target, ListViewForm).DataGridView1
    End Function

    Friend Shared Function GetListView(ByVal target As Object) As ListView
        Return DirectCast(target, ListViewForm).ListView1
    End Function

    Friend Shared Function GetSearchBox(ByVal target As Object) As TextBox
        Return DirectCast(target, ListViewForm).TextBox1
    End Function

    Friend Shared Function GetSecondSearchBox(ByVal target As Object) As TextBox
        Return DirectCast(target, ListViewForm).TextBox2
    End Function

    Friend Shared Function GetProgressBar(ByVal target As Object) As Utilities2.ProgressIndicator
        Return DirectCast(target, ListViewForm).MyProgress1
    End Function

    ''' <summary>
    ''' GetNamedValueC drives the TextBox1 search and GetNamedValueD drives the TextBox2 search.
    ''' </summary>
    Friend Shared Function GetNamedValueC(ByVal target As Object) As System.ComponentModel.BackgroundWorker
        Return DirectCast(target, ListViewForm).BackgroundWorker1
    End Function

    Friend Shared Function GetNamedValueD(ByVal target As Object) As System.ComponentModel.BackgroundWorker
        Return DirectCast(target, ListViewForm).BackgroundWorker2
    End Function

    ''' <summary>
    ''' The two DateTimePickers are passed unchanged to ReadStringRows and LoadRecord.
    ''' </summary>
    Friend Shared Function GetLookupSourceA(ByVal target As Object) As DateTimePicker
        Return DirectCast(target, ListViewForm).DateTimePicker1
    End Function

    Friend Shared Function GetLookupSourceB(ByVal target As Object) As DateTimePicker
        Return DirectCast(target, ListViewForm).DateTimePicker2
    End Function

    Friend Shared Function GetStringResource(ByVal id As Integer) As Object
        Return Localization3.ResourceLookup.GetString(id)
    End Function

    Friend Shared Function ShowDialogResult(ByVal form As Form) As DialogResult
        Return form.ShowDialog()
    End Function

    Friend Shared Sub SendKeystrokes(ByVal keys As Object)
        SendKeys.Send(CStr(keys))
    End Sub

    Friend Shared Function GetKeyChar(ByVal e As KeyPressEventArgs) As Char
        Return e.KeyChar
    End Function

    Friend Shared Sub SetKeyHandled(ByVal e As KeyPressEventArgs, ByVal value As Boolean)
        e.Handled = value
    End Sub

    ''' <summary>
    ''' With textCompare False the comparison is binary, so it is case-sensitive; the callers here
    ''' only test the result against 0.
    ''' </summary>
    Friend Shared Function CompareTextWithMode(ByVal left As Object, ByVal right As Object, ByVal textCompare As Boolean) As Integer
        Return Microsoft.VisualBasic.CompilerServices.Operators.CompareString(CStr(left), CStr(right), textCompare)
    End Function

    ''' <summary>
    ''' VB Trim removes leading and trailing spaces from the text.
    ''' </summary>
    Friend Shared Function TrimText(ByVal text As String) As String
        Return Trim(text)
    End Function

    Friend Shared Function GetTextBoxText(ByVal box As TextBox) As String
        Return box.Text
    End Function

    Friend Shared Sub SetWorkerReportsProgress(ByVal worker As System.ComponentModel.BackgroundWorker, ByVal value As Boolean)
        worker.WorkerReportsProgress = value
    End Sub

    Friend Shared Sub SetWorkerSupportsCancellation(ByVal worker As System.ComponentModel.BackgroundWorker, ByVal value As Boolean)
        worker.WorkerSupportsCancellation = value
    End Sub

    Friend Shared Function IsWorkerBusy(ByVal worker As System.ComponentModel.BackgroundWorker) As Boolean
        Return worker.IsBusy
    End Function

    Friend Shared Sub StartWorker(ByVal worker As System.ComponentModel.BackgroundWorker)
        worker.RunWorkerAsync()
    End Sub

    Friend Shared Sub SetControlEnabled(ByVal control As System.Windows.Forms.Control, ByVal value As Boolean)
        control.Enabled = value
    End Sub

    Friend Shared Sub SetProgressValue(ByVal progress As Utilities2.ProgressIndicator, ByVal value As Long)
        progress.Value = value
    End Sub

    Friend Shared Sub SetProgressText(ByVal progress As Utilities2.ProgressIndicator, ByVal text As Object)
        progress.Text = CStr(text)
    End Sub

    ''' <summary>
    ''' Hands the form that hosts the indicator, found through FindForm, to the indicator's
    ''' InitProgress.
    ''' </summary>
    Friend Shared Sub ExecuteTaskStep(ByVal progress As Utilities2.ProgressIndicator)
        progress.InitProgress(progress.FindForm())
    End Sub

    Friend Shared Sub SetProgressVisible(ByVal progress As Utilities2.ProgressIndicator, ByVal value As Boolean)
        progress.Visible = value
    End Sub

    Friend Shared Function GetListItems(ByVal list As ListView) As ListView.ListViewItemCollection
        Return list.Items
    End Function

    Friend Shared Sub ClearListItems(ByVal items As ListView.ListViewItemCollection)
        items.Clear()
    End Sub

    Friend Shared Sub AddListItem(ByVal items As ListView.ListViewItemCollection, ByVal item As ListViewItem)
        items.Add(item)
    End Sub

    Friend Shared Function GetSubItems(ByVal item As ListViewItem) As ListViewItem.ListViewSubItemCollection
        Return item.SubItems
    End Function

    Friend Shared Sub AddSubItemText(ByVal items As ListViewItem.ListViewSubItemCollection, ByVal text As Object)
        items.Add(CStr(text))
    End Sub

    ''' <summary>
    ''' UBound returns -1 for an empty array, which gives OnRowsLoaded a loop that never runs.
    ''' </summary>
    Friend Shared Function GetArrayUpperBound(ByVal array As Object, ByVal rank As Integer) As Long
        Return UBound(DirectCast(array, System.Array), rank)
    End Function

    Friend Shared Sub PumpMessages()
        Application.DoEvents()
    End Sub

    Friend Shared Function LookupFieldValueIndexed(ByVal key As Object, ByVal fromPicker As Object, ByVal toPicker As Object) As z.ChartDataRecord
        Return Database2.DataAccess16.LoadRecord(key, fromPicker, toPicker)
    End Function

    Friend Shared Function IsValidEntry(ByVal key As Object) As Boolean
        Return Database2.DataAccess16.CheckExists(key)
    End Function

    Friend Shared Function LookupFieldValueSimple(ByVal text As String) As System.Data.DataTable
        Return DataAccess.DbQueries.GetDataTableSimple(text)
    End Function

    ''' <summary>
    ''' CStr formats with the current culture, so the Double 2.5 shows as "2.5" or "2,5" depending
    ''' on the machine's settings.
    ''' </summary>
    Friend Shared Function FormatLong(ByVal value As Long) As String
        Return CStr(value)
    End Function

    Friend Shared Function FormatDouble(ByVal value As Double) As String
        Return CStr(value)
    End Function

    ''' <summary>
    ''' Only args(0) is used: it becomes the sender of the handler, with EventArgs.Empty as the
    ''' event data. Invoke runs the handler on the thread that owns target and blocks until it
    ''' returns.
    ''' </summary>
    Friend Shared Sub InvokeOnControl(ByVal target As System.Windows.Forms.Control, ByVal handler As System.EventHandler, ByVal args As Object())
        target.Invoke(handler, New Object() {args(0), EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' The e argument is not used; binding replaces whatever DataSource the grid had before.
    ''' </summary>
    Friend Shared Sub HandleTableUpdated(ByVal target As ListViewForm, ByVal table As System.Data.DataTable, ByVal e As EventArgs)
        target.DataGridView1.DataSource = table
    End Sub

    ''' <summary>
    ''' Despite its parameter name, the value is used as a grid row index, not a key.
    ''' </summary>
    Friend Shared Function FetchRowByKey(ByVal target As ListViewForm, ByVal rowIndex As Long) As App.Models.TimingState
        Return target.ReadRecord(rowIndex)
    End Function

    Friend Shared Function GetCurrentCell(ByVal grid As DataGridView) As DataGridViewCell
        Return grid.CurrentCell
    End Function

    Friend Shared Function GetCellRowIndex(ByVal cell As DataGridViewCell) As Integer
        Return cell.RowIndex
    End Function

    Friend Shared Function GetGridRows(ByVal grid As DataGridView) As DataGridViewRowCollection
        Return grid.Rows
    End Function

    Friend Shared Function GetGridRowAt(ByVal rows As DataGridViewRowCollection, ByVal index As Integer) As DataGridViewRow
        Return rows(index)
    End Function

    Friend Shared Function GetRowCells(ByVal row As DataGridViewRow) As DataGridViewCellCollection
        Return row.Cells
    End Function

    Friend Shared Function GetCellAt(ByVal cells As DataGridViewCellCollection, ByVal index As Integer) As DataGridViewCell
        Return cells(index)
    End Function

    Friend Shared Function GetCellValue(ByVal cell As DataGridViewCell) As Object
        Return cell.Value
    End Function

    Friend Shared Function FormatObjectText(ByVal value As Object) As String
        Return CStr(value)
    End Function

    Friend Shared Function ParseNumber(ByVal value As Object) As Double
        Return CDbl(value)
    End Function

    ''' <summary>
    ''' CDate parses strings with the current culture and throws on DBNull or text it cannot read,
    ''' which ReadRecord catches.
    ''' </summary>
    Friend Shared Function ParseDateValue(ByVal value As Object) As Date
        Return CDate(value)
    End Function

    ''' <summary>
    ''' Returns local time, which ReadRecord uses as the fallback for unreadable date cells.
    ''' </summary>
    Friend Shared Function GetCurrentTime() As Date
        Return Now
    End Function

#End Region

End Class
End Namespace
