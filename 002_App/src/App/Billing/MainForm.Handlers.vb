' Partial MainForm code behind a billing grid. The constructor connects the form's Load event, two
' BackgroundWorker components, two buttons and a context-menu item to handlers, and the Shared
' helpers wrap single control, worker and resource operations behind Object-typed parameters. A
' reload runs through ValidateAndReload, which starts BackgroundWorker2. That worker's DoWork
' handler loads a table through App.Data.RecordDataAccess, filters it by TextBox1's text with
' FilterBillNumbers, and hands it back to the UI thread with Control.Invoke. OnTableChanged then
' binds the table to DataGridView1 and writes the row count to Label4. Both workers share
' OnWorkerCompleted, which hides MyProgress1 again after it was reset and shown before each start.
Namespace App.Billing
    Partial Class MainForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Load handler for the form. It prepares BackgroundWorker3, which it gets through
        ''' ReadInput, and starts it behind the MyProgress1 indicator. OnWorkerCompleted, attached
        ''' in the constructor, hides the indicator again when the worker ends.
        ''' </summary>
        Private Sub RunStartupSequence(sender As Object, e As EventArgs)
            Dim notBusy As Boolean
            ' Both flags are set again on every call. They must be in place before RunWorkerAsync,
            ' or ReportProgress and CancelAsync on this worker throw InvalidOperationException.
            SetWorkerReportsProgress(ReadInput(Me), True)
            SetWorkerSupportsCancellation(ReadInput(Me), True)
            ' RunWorkerAsync throws InvalidOperationException on a busy worker, so a second Load
            ' while a run is still going is dropped here rather than queued.
            notBusy = Not IsWorkerBusy(ReadInput(Me))
            If Not notBusy Then
                Return
            End If
            ' The indicator is reset to 0 and given its text, resource string 47868, through
            ' Control.Text rather than ProgressText. RunTask then forces an immediate repaint, so
            ' the reset state is drawn before the control is shown and the worker starts.
            SetNumericValue(GetMyProgress1(Me), 0L)
            ApplyOuSecondText(GetMyProgress1(Me), LoadResourceString(47868))
            RunTask(GetMyProgress1(Me))
            SetVisible(GetMyProgress1(Me), True)
            StartWorker(ReadInput(Me))
        End Sub

        ''' <summary>
        ''' DoWork handler for BackgroundWorker2, so it runs on a thread-pool thread and not on the
        ''' UI thread. Any exception it raises ends the run and reaches OnWorkerCompleted in
        ''' e.Error.
        ''' </summary>
        Private Sub OnWorkerDoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
            Dim target As MainForm = Me
            Dim handler As New EventHandler(AddressOf OnTableColumnChanged)
            Dim args(0) As Object
            ' The table is loaded and filtered on the worker thread so the form keeps responding
            ' during the query. The filter text is TextBox1's text as it is, untrimmed.
            args(0) = SaveData(GetTextBoxText(GetTextBox1(Me)))
            ' Control.Invoke runs OnTableColumnChanged on the UI thread with the filtered table as
            ' sender and EventArgs.Empty as e, and blocks this thread until that call returns. An
            ' exception thrown there is rethrown here and so also ends up in e.Error.
            InvokeOnControl(target, handler, args)
        End Sub

        Private Sub OnWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
            ' Hides the indicator on every completion; an error in e is shown to the user, while
            ' the result and cancel state are not looked at.
            SetVisible(GetMyProgress1(Me), False)
            ' This catches errors from the loading and filtering step and from the UI-thread
            ' binding that Invoke passed back. A run that completes normally shows nothing.
            If e.Error IsNot Nothing Then
                MessageBox.Show(Me, e.Error.Message)
            End If
        End Sub

        ''' <summary>
        ''' Click handler for Button2. It reruns the load through BackgroundWorker2, which it gets
        ''' through ReadCaption, using the same indicator sequence as RunStartupSequence.
        ''' </summary>
        Private Sub ValidateAndReload(sender As Object, e As EventArgs)
            Dim proceed As Boolean
            ' TextBox1 is trimmed first, so input made only of spaces counts as empty. For
            ' example, "  " trims to "", the binary comparison with "" returns 0, and the handler
            ' returns without loading. The trim only decides whether to run; OnWorkerDoWork still
            ' filters with the untrimmed text.
            proceed = Not (CompareStrings(TrimText(GetTextBoxText(GetTextBox1(Me))), "", False) = 0)
            If Not proceed Then
                Return
            End If
            SetWorkerReportsProgress(ReadCaption(Me), True)
            SetWorkerSupportsCancellation(ReadCaption(Me), True)
            ' Clicking again while a load is running is ignored; calling RunWorkerAsync on a busy
            ' worker would throw.
            proceed = Not IsWorkerBusy(ReadCaption(Me))
            If Not proceed Then
                Return
            End If
            SetNumericValue(GetMyProgress1(Me), 0L)
            ApplyOuSecondText(GetMyProgress1(Me), LoadResourceString(47868))
            RunTask(GetMyProgress1(Me))
            SetVisible(GetMyProgress1(Me), True)
            ' From here OnWorkerDoWork runs on the worker thread, and OnWorkerCompleted hides the
            ' indicator when it finishes.
            StartWorker(ReadCaption(Me))
        End Sub

        ''' <summary>
        ''' Click handler for Button4. It exports DataGridView1 through
        ''' ExportHelper.ExportGridWithDialog, passing resource 26216 as the title and resource 3540
        ''' as the file name. Only a True result leads on to the modal DraggableForm built from
        ''' resources 26228 and 3332.
        ''' </summary>
        Private Sub OnQueryRecord(sender As Object, e As EventArgs)
            Dim dialog As App.Dialogs.DraggableForm
            Dim exported As Boolean
            Dim grid As Object = GetDataGridView1(Me)
            Dim title As Object = LoadResourceString(26216)
            Dim fileName As String = CStr(LoadResourceString(3540))
            exported = DataExport2.ExportHelper.ExportGridWithDialog(grid, CStr(title), fileName)
            ' A False result from the export ends the handler quietly, with no follow-up dialog.
            If Not exported Then
                Return
            End If
            dialog = New App.Dialogs.DraggableForm(CStr(LoadResourceString(26228)), CStr(LoadResourceString(3332)))
            ShowModalDialog(dialog)
        End Sub

        ''' <summary>
        ''' Click handler for 复制账单号码ToolStripMenuItem. It reads the second cell, index 1, of
        ''' DataGridView2's current row and puts that text on the clipboard.
        ''' </summary>
        Private Sub LoadBillNumber(sender As Object, e As EventArgs)
            Dim billNumber As String
            Dim rowIndex As Long
            Dim hasValue As Boolean
            rowIndex = -1L
            ' The -1 set just before is overwritten here by the current cell's RowIndex. That
            ' index is itself -1 for a cell that belongs to no row, and GetRowAt with -1 then
            ' throws inside the Try below.
            rowIndex = GetCellRowIndex(GetCurrentCell(GetDataGridView2(Me)))
            Try
                ' Any failure in this chain becomes "": a bad row index, a row with fewer than two
                ' cells, or CStr on a DBNull value, which throws InvalidCastException. A cell
                ' holding Nothing gives Nothing, which the next comparison also treats as empty.
                billNumber = CStr(CellToText(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView2(Me)), CInt(rowIndex))), 1))))
            Catch ex As Exception
                billNumber = ""
            End Try
            ' Clipboard.SetText throws ArgumentNullException for a null or empty string, so an
            ' empty bill number leaves the clipboard as it was.
            hasValue = Not (CompareStrings(billNumber, "", False) = 0)
            If Not hasValue Then
                Return
            End If
            CopyToClipboard(billNumber)
        End Sub

        ''' <summary>
        ''' These five handlers all forward to OnTableChanged with the sender cast to DataTable. A
        ''' sender of any other type throws InvalidCastException. OnWorkerDoWork calls
        ''' OnTableColumnChanged through Control.Invoke.
        ''' </summary>
        Private Sub OnTableRowChanging(sender As Object, e As EventArgs)
            OnTableChanged(Me, DirectCast(sender, DataTable), e)
        End Sub

        Private Sub OnTableRowChanged(sender As Object, e As EventArgs)
            OnTableChanged(Me, DirectCast(sender, DataTable), e)
        End Sub

        Private Sub OnTableRowDeleting(sender As Object, e As EventArgs)
            OnTableChanged(Me, DirectCast(sender, DataTable), e)
        End Sub

        Private Sub OnTableRowDeleted(sender As Object, e As EventArgs)
            OnTableChanged(Me, DirectCast(sender, DataTable), e)
        End Sub

        Private Sub OnTableColumnChanged(sender As Object, e As EventArgs)
            OnTableChanged(Me, DirectCast(sender, DataTable), e)
        End Sub

        ''' <summary>
        ''' Hands start-up work to Startup2.Bootstrapper.Initialize and adds nothing of its own.
        ''' </summary>
        Friend Shared Sub InitializeAppBootstrap()
            Startup2.Bootstrapper.Initialize()
        End Sub

        Friend Shared Function AlwaysTrue() As Boolean
            Return True
        End Function

        Friend Shared Function AlwaysFalse() As Boolean
            Return False
        End Function

        ''' <summary>
        ''' Subscribes o, which must be a FormClosingEventHandler, to the FormClosing event of e,
        ''' which must be a Form. AddFormLoadHandler below does the same for Load, and the
        ''' constructor uses it to attach RunStartupSequence.
        ''' </summary>
        Friend Shared Sub AddFormClosingHandler(e As Object, o As Object)
            AddHandler DirectCast(e, Form).FormClosing, DirectCast(o, FormClosingEventHandler)
        End Sub

        Friend Shared Sub AddFormLoadHandler(e As Object, o As Object)
            AddHandler DirectCast(e, Form).Load, DirectCast(o, EventHandler)
        End Sub

        ''' <summary>
        ''' Records e in the Shared _instances list through TrackInstance. Only a WeakReference is
        ''' kept, so this call does not keep e alive.
        ''' </summary>
        Friend Shared Sub ReleaseResources(e As Object)
            TrackInstance(e)
        End Sub

        ''' <summary>
        ''' Runs the designer's InitializeComponent on e, which must be a MainForm.
        ''' </summary>
        Friend Shared Sub InvokeInitComponents(e As Object)
            DirectCast(e, MainForm).InitializeComponent()
        End Sub

        ''' <summary>
        ''' This helper and the four after it work on a List(Of WeakReference) such as _instances,
        ''' or on one WeakReference. Together they count entries, read and set Capacity, test
        ''' IsAlive and remove a range. RemoveRange throws ArgumentException or
        ''' ArgumentOutOfRangeException when index and count do not lie within the list.
        ''' </summary>
        Friend Shared Function GetWeakRefCount(e As Object) As Integer
            Return DirectCast(e, List(Of WeakReference)).Count
        End Function

        Friend Shared Function GetWeakRefCapacity(e As Object) As Integer
            Return DirectCast(e, List(Of WeakReference)).Capacity
        End Function

        Friend Shared Function IsWeakRefAlive(e As Object) As Boolean
            Return DirectCast(e, WeakReference).IsAlive
        End Function

        Friend Shared Sub RemoveWeakRefRange(e As Object, index As Integer, count As Integer)
            DirectCast(e, List(Of WeakReference)).RemoveRange(index, count)
        End Sub

        Friend Shared Sub SetWeakRefCapacity(e As Object, capacity As Integer)
            DirectCast(e, List(Of WeakReference)).Capacity = capacity
        End Sub

        ''' <summary>
        ''' Returns its argument unchanged.
        ''' </summary>
        Friend Shared Function CopyObjectValue(e As Object) As Object
            Return e
        End Function

        ''' <summary>
        ''' Monitor.Exit throws SynchronizationLockException unless the calling thread holds the
        ''' lock on e.
        ''' </summary>
        Friend Shared Sub ExitMonitor(e As Object)
            System.Threading.Monitor.Exit(e)
        End Sub

        Friend Shared Sub DisposeObject(e As Object)
            DirectCast(e, IDisposable).Dispose()
        End Sub

        ''' <summary>
        ''' Calls MainForm's Dispose(disposing) overload directly, which is reachable here because
        ''' this code is inside the class.
        ''' </summary>
        Friend Shared Sub DisposeForm(e As Object, disposing As Boolean)
            DirectCast(e, MainForm).Dispose(disposing)
        End Sub

        Friend Shared Function GetTypeFromHandle(e As RuntimeTypeHandle) As Type
            Return Type.GetTypeFromHandle(e)
        End Function

        ''' <summary>
        ''' The Set and Initialize helpers from here to SetDataGridView1 each store o in one
        ''' designer field of e. The cast on o must match the field's control type or
        ''' InvalidCastException is thrown. InitializeWorkerFive writes the same BackgroundWorker1
        ''' field as InitializeWorkerOne, so the later call decides the value.
        ''' </summary>
        Friend Shared Sub InitializeWorkerOne(e As Object, o As Object)
            DirectCast(e, MainForm).BackgroundWorker1 = DirectCast(o, System.ComponentModel.BackgroundWorker)
        End Sub

        Friend Shared Sub InitializeWorkerTwo(e As Object, o As Object)
            DirectCast(e, MainForm).BackgroundWorker2 = DirectCast(o, System.ComponentModel.BackgroundWorker)
        End Sub

        Friend Shared Sub InitializeWorkerThree(e As Object, o As Object)
            DirectCast(e, MainForm).BackgroundWorker3 = DirectCast(o, System.ComponentModel.BackgroundWorker)
        End Sub

        Friend Shared Sub SetContextMenuStrip(e As Object, o As Object)
            DirectCast(e, MainForm).ContextMenuStrip1 = DirectCast(o, ContextMenuStrip)
        End Sub

        Friend Shared Sub SetCopyBillNumberMenuItem(e As Object, o As Object)
            DirectCast(e, MainForm).复制账单号码ToolStripMenuItem = DirectCast(o, ToolStripMenuItem)
        End Sub

        Friend Shared Sub InitializeContextMenu(e As Object, o As Object)
            DirectCast(e, MainForm).ContextMenuStrip2 = DirectCast(o, ContextMenuStrip)
        End Sub

        Friend Shared Sub SetCutMenuItem1(e As Object, o As Object)
            DirectCast(e, MainForm).剪切ToolStripMenuItem1 = DirectCast(o, ToolStripMenuItem)
        End Sub

        Friend Shared Sub SetCopyMenuItem1(e As Object, o As Object)
            DirectCast(e, MainForm).复制ToolStripMenuItem1 = DirectCast(o, ToolStripMenuItem)
        End Sub

        Friend Shared Sub SetPasteMenuItem1(e As Object, o As Object)
            DirectCast(e, MainForm).粘贴ToolStripMenuItem1 = DirectCast(o, ToolStripMenuItem)
        End Sub

        Friend Shared Sub SetToolStripSeparator1(e As Object, o As Object)
            DirectCast(e, MainForm).ToolStripSeparator1 = DirectCast(o, ToolStripSeparator)
        End Sub

        Friend Shared Sub SetSelectAllMenuItem1(e As Object, o As Object)
            DirectCast(e, MainForm).全选ToolStripMenuItem1 = DirectCast(o, ToolStripMenuItem)
        End Sub

        Friend Shared Sub SetDeleteMenuItem1(e As Object, o As Object)
            DirectCast(e, MainForm).删除ToolStripMenuItem1 = DirectCast(o, ToolStripMenuItem)
        End Sub

        Friend Shared Sub InitializeWorkerFour(e As Object, o As Object)
            DirectCast(e, MainForm).BackgroundWorker4 = DirectCast(o, System.ComponentModel.BackgroundWorker)
        End Sub

        Friend Shared Sub SetPanel1(e As Object, o As Object)
            DirectCast(e, MainForm).Panel1 = DirectCast(o, Panel)
        End Sub

        Friend Shared Sub SetListView1(e As Object, o As Object)
            DirectCast(e, MainForm).ListView1 = DirectCast(o, ListView)
        End Sub

        Friend Shared Sub InitializeColumnHeaderOne(e As Object, o As Object)
            DirectCast(e, MainForm).ColumnHeader1 = DirectCast(o, ColumnHeader)
        End Sub

        Friend Shared Sub InitializeColumnHeaderTwo(e As Object, o As Object)
            DirectCast(e, MainForm).ColumnHeader2 = DirectCast(o, ColumnHeader)
        End Sub

        Friend Shared Sub InitializeColumnHeaderThree(e As Object, o As Object)
            DirectCast(e, MainForm).ColumnHeader3 = DirectCast(o, ColumnHeader)
        End Sub

        Friend Shared Sub InitializeColumnHeaderFour(e As Object, o As Object)
            DirectCast(e, MainForm).ColumnHeader4 = DirectCast(o, ColumnHeader)
        End Sub

        Friend Shared Sub SetTextBox2(e As Object, o As Object)
            DirectCast(e, MainForm).TextBox2 = DirectCast(o, TextBox)
        End Sub

        Friend Shared Sub InitializeWorkerFive(e As Object, o As Object)
            DirectCast(e, MainForm).BackgroundWorker1 = DirectCast(o, System.ComponentModel.BackgroundWorker)
        End Sub

        Friend Shared Sub SetSplitter1(e As Object, o As Object)
            DirectCast(e, MainForm).Splitter1 = DirectCast(o, Splitter)
        End Sub

        Friend Shared Sub SetPanel4(e As Object, o As Object)
            DirectCast(e, MainForm).Panel4 = DirectCast(o, Panel)
        End Sub

        Friend Shared Sub SetButton4(e As Object, o As Object)
            DirectCast(e, MainForm).Button4 = DirectCast(o, Button)
        End Sub

        Friend Shared Sub SetButton2(e As Object, o As Object)
            DirectCast(e, MainForm).Button2 = DirectCast(o, Button)
        End Sub

        Friend Shared Sub SetTextBox1(e As Object, o As Object)
            DirectCast(e, MainForm).TextBox1 = DirectCast(o, TextBox)
        End Sub

        Friend Shared Sub SetLabel1(e As Object, o As Object)
            DirectCast(e, MainForm).Label1 = DirectCast(o, Label)
        End Sub

        Friend Shared Sub SetButton5(e As Object, o As Object)
            DirectCast(e, MainForm).Button5 = DirectCast(o, Button)
        End Sub

        Friend Shared Sub SetTextBox3(e As Object, o As Object)
            DirectCast(e, MainForm).TextBox3 = DirectCast(o, TextBox)
        End Sub

        Friend Shared Sub SetLabel3(e As Object, o As Object)
            DirectCast(e, MainForm).Label3 = DirectCast(o, Label)
        End Sub

        Friend Shared Sub SetSplitter2(e As Object, o As Object)
            DirectCast(e, MainForm).Splitter2 = DirectCast(o, Splitter)
        End Sub

        Friend Shared Sub SetPanel3(e As Object, o As Object)
            DirectCast(e, MainForm).Panel3 = DirectCast(o, Panel)
        End Sub

        Friend Shared Sub SetDataGridView2(e As Object, o As Object)
            DirectCast(e, MainForm).DataGridView2 = DirectCast(o, DataGridView)
        End Sub

        Friend Shared Sub SetPanel2(e As Object, o As Object)
            DirectCast(e, MainForm).Panel2 = DirectCast(o, Panel)
        End Sub

        Friend Shared Sub SetButton3(e As Object, o As Object)
            DirectCast(e, MainForm).Button3 = DirectCast(o, Button)
        End Sub

        Friend Shared Sub SetLabel9(e As Object, o As Object)
            DirectCast(e, MainForm).Label9 = DirectCast(o, Label)
        End Sub

        Friend Shared Sub SetLabel6(e As Object, o As Object)
            DirectCast(e, MainForm).Label6 = DirectCast(o, Label)
        End Sub

        Friend Shared Sub SetButton1(e As Object, o As Object)
            DirectCast(e, MainForm).Button1 = DirectCast(o, Button)
        End Sub

        Friend Shared Sub SetDateTimePicker3(e As Object, o As Object)
            DirectCast(e, MainForm).DateTimePicker3 = DirectCast(o, DateTimePicker)
        End Sub

        Friend Shared Sub SetDateTimePicker2(e As Object, o As Object)
            DirectCast(e, MainForm).DateTimePicker2 = DirectCast(o, DateTimePicker)
        End Sub

        Friend Shared Sub SetPanel5(e As Object, o As Object)
            DirectCast(e, MainForm).Panel5 = DirectCast(o, Panel)
        End Sub

        Friend Shared Sub SetLabel4(e As Object, o As Object)
            DirectCast(e, MainForm).Label4 = DirectCast(o, Label)
        End Sub

        Friend Shared Sub SetLabel2(e As Object, o As Object)
            DirectCast(e, MainForm).Label2 = DirectCast(o, Label)
        End Sub

        Friend Shared Sub SetPanel6(e As Object, o As Object)
            DirectCast(e, MainForm).Panel6 = DirectCast(o, Panel)
        End Sub

        ''' <summary>
        ''' MyProgress1 has type Utilities2.ProgressIndicator, and SetNumericValue and ApplyOuText
        ''' cast to that same type.
        ''' </summary>
        Friend Shared Sub SetMyProgress1(e As Object, o As Object)
            DirectCast(e, MainForm).MyProgress1 = DirectCast(o, Utilities2.ProgressIndicator)
        End Sub

        Friend Shared Sub SetDataGridView1(e As Object, o As Object)
            DirectCast(e, MainForm).DataGridView1 = DirectCast(o, DataGridView)
        End Sub

        ''' <summary>
        ''' The getters from here on return single designer fields of e as Object. Some names differ
        ''' from the field they read: InvokeInitializeGroup returns ContextMenuStrip2,
        ''' ReadSecondTextBox TextBox2, GetLayoutItem1 to 4 ColumnHeader1 to 4, ReadInput
        ''' BackgroundWorker3 and ReadCaption BackgroundWorker2.
        ''' </summary>
        Friend Shared Function GetContextMenuStrip(e As Object) As Object
            Return DirectCast(e, MainForm).ContextMenuStrip1
        End Function

        ''' <summary>
        ''' SuspendLayout holds back layout on e until a matching ResumeControlLayout call. Each
        ''' suspend needs its own resume, or the control stays suspended.
        ''' </summary>
        Friend Shared Sub SuspendControlLayout(e As Object)
            DirectCast(e, Control).SuspendLayout()
        End Sub

        Friend Shared Function InvokeInitializeGroup(e As Object) As Object
            Return DirectCast(e, MainForm).ContextMenuStrip2
        End Function

        Friend Shared Function GetPanel1(e As Object) As Object
            Return DirectCast(e, MainForm).Panel1
        End Function

        Friend Shared Function GetPanel4(e As Object) As Object
            Return DirectCast(e, MainForm).Panel4
        End Function

        Friend Shared Function GetPanel3(e As Object) As Object
            Return DirectCast(e, MainForm).Panel3
        End Function

        Friend Shared Function GetDataGridView2(e As Object) As Object
            Return DirectCast(e, MainForm).DataGridView2
        End Function

        ''' <summary>
        ''' BeginInit on an ISupportInitialize component, such as a DataGridView, defers property
        ''' validation until EndInitialization calls EndInit on the same object.
        ''' </summary>
        Friend Shared Sub BeginInitialize(e As Object)
            DirectCast(e, System.ComponentModel.ISupportInitialize).BeginInit()
        End Sub

        Friend Shared Function GetPanel2(e As Object) As Object
            Return DirectCast(e, MainForm).Panel2
        End Function

        Friend Shared Function GetPanel5(e As Object) As Object
            Return DirectCast(e, MainForm).Panel5
        End Function

        Friend Shared Function GetPanel6(e As Object) As Object
            Return DirectCast(e, MainForm).Panel6
        End Function

        Friend Shared Function GetDataGridView1(e As Object) As Object
            Return DirectCast(e, MainForm).DataGridView1
        End Function

        ''' <summary>
        ''' Returns the Items collection of a ToolStrip. AddToolStripItems then needs o to be a
        ''' ToolStripItem() array to add to it in one call.
        ''' </summary>
        Friend Shared Function GetToolStripItems(e As Object) As Object
            Return DirectCast(e, ToolStrip).Items
        End Function

        Friend Shared Function GetCopyBillNumberMenuItem(e As Object) As Object
            Return DirectCast(e, MainForm).复制账单号码ToolStripMenuItem
        End Function

        Friend Shared Sub AddToolStripItems(e As Object, o As Object)
            DirectCast(e, ToolStripItemCollection).AddRange(DirectCast(o, ToolStripItem()))
        End Sub

        ''' <summary>
        ''' Looks up a localized string by numeric id through Localization3.ResourceLookup. The
        ''' result is typed Object, so every caller in this file converts it with CStr.
        ''' </summary>
        Friend Shared Function LoadResourceString(e As Integer) As Object
            Return Localization3.ResourceLookup.GetString(e)
        End Function

        ''' <summary>
        ''' The name, size and text setters here cast to Control or to ToolStripItem. Menu items are
        ''' not controls, so they must go through the ToolStripItem versions.
        ''' </summary>
        Friend Shared Sub SetControlName(e As Object, o As Object)
            DirectCast(e, Control).Name = CStr(o)
        End Sub

        Friend Shared Sub SetControlSize(e As Object, o As Size)
            DirectCast(e, Control).Size = o
        End Sub

        Friend Shared Sub SetToolStripItemName(e As Object, o As Object)
            DirectCast(e, ToolStripItem).Name = CStr(o)
        End Sub

        Friend Shared Sub SetToolStripItemSize(e As Object, o As Size)
            DirectCast(e, ToolStripItem).Size = o
        End Sub

        Friend Shared Sub SetToolStripItemText(e As Object, o As Object)
            DirectCast(e, ToolStripItem).Text = CStr(o)
        End Sub

        Friend Shared Function GetCutMenuItem1(e As Object) As Object
            Return DirectCast(e, MainForm).剪切ToolStripMenuItem1
        End Function

        Friend Shared Function GetCopyMenuItem1(e As Object) As Object
            Return DirectCast(e, MainForm).复制ToolStripMenuItem1
        End Function

        Friend Shared Function GetPasteMenuItem1(e As Object) As Object
            Return DirectCast(e, MainForm).粘贴ToolStripMenuItem1
        End Function

        Friend Shared Function GetToolStripSeparator1(e As Object) As Object
            Return DirectCast(e, MainForm).ToolStripSeparator1
        End Function

        Friend Shared Function GetSelectAllMenuItem1(e As Object) As Object
            Return DirectCast(e, MainForm).全选ToolStripMenuItem1
        End Function

        Friend Shared Function GetDeleteMenuItem1(e As Object) As Object
            Return DirectCast(e, MainForm).删除ToolStripMenuItem1
        End Function

        ''' <summary>
        ''' Returns the child Controls collection of e. AddControl adds o, which must be a Control,
        ''' to a collection of that kind.
        ''' </summary>
        Friend Shared Function GetControls(e As Object) As Object
            Return DirectCast(e, Control).Controls
        End Function

        Friend Shared Function GetListView1(e As Object) As Object
            Return DirectCast(e, MainForm).ListView1
        End Function

        Friend Shared Sub AddControl(e As Object, o As Object)
            DirectCast(e, Control.ControlCollection).Add(DirectCast(o, Control))
        End Sub

        ''' <summary>
        ''' Further field getters for MainForm's buttons, splitters, labels, text boxes, date
        ''' pickers, the progress indicator, the column headers and the two workers used above.
        ''' </summary>
        Friend Shared Function GetButton1(e As Object) As Object
            Return DirectCast(e, MainForm).Button1
        End Function
        Friend Shared Function GetButton2(e As Object) As Object
            Return DirectCast(e, MainForm).Button2
        End Function
        Friend Shared Function GetButton3(e As Object) As Object
            Return DirectCast(e, MainForm).Button3
        End Function
        Friend Shared Function GetButton4(e As Object) As Object
            Return DirectCast(e, MainForm).Button4
        End Function
        Friend Shared Function GetButton5(e As Object) As Object
            Return DirectCast(e, MainForm).Button5
        End Function
        Friend Shared Function GetSplitter1(e As Object) As Object
            Return DirectCast(e, MainForm).Splitter1
        End Function
        Friend Shared Function GetSplitter2(e As Object) As Object
            Return DirectCast(e, MainForm).Splitter2
        End Function
        Friend Shared Function GetLabel1(e As Object) As Object
            Return DirectCast(e, MainForm).Label1
        End Function
        Friend Shared Function GetLabel2(e As Object) As Object
            Return DirectCast(e, MainForm).Label2
        End Function
        Friend Shared Function GetLabel3(e As Object) As Object
            Return DirectCast(e, MainForm).Label3
        End Function
        Friend Shared Function GetLabel4(e As Object) As Object
            Return DirectCast(e, MainForm).Label4
        End Function
        Friend Shared Function GetLabel6(e As Object) As Object
            Return DirectCast(e, MainForm).Label6
        End Function
        Friend Shared Function GetLabel9(e As Object) As Object
            Return DirectCast(e, MainForm).Label9
        End Function
        Friend Shared Function GetTextBox1(e As Object) As Object
            Return DirectCast(e, MainForm).TextBox1
        End Function
        Friend Shared Function GetTextBox3(e As Object) As Object
            Return DirectCast(e, MainForm).TextBox3
        End Function
        Friend Shared Function GetDateTimePicker2(e As Object) As Object
            Return DirectCast(e, MainForm).DateTimePicker2
        End Function
        Friend Shared Function GetDateTimePicker3(e As Object) As Object
            Return DirectCast(e, MainForm).DateTimePicker3
        End Function
        Friend Shared Function GetMyProgress1(e As Object) As Object
            Return DirectCast(e, MainForm).MyProgress1
        End Function
        Friend Shared Function ReadSecondTextBox(e As Object) As Object
            Return DirectCast(e, MainForm).TextBox2
        End Function
        Friend Shared Function GetLayoutItem1(e As Object) As Object
            Return DirectCast(e, MainForm).ColumnHeader1
        End Function
        Friend Shared Function GetLayoutItem2(e As Object) As Object
            Return DirectCast(e, MainForm).ColumnHeader2
        End Function
        Friend Shared Function GetLayoutItem3(e As Object) As Object
            Return DirectCast(e, MainForm).ColumnHeader3
        End Function
        Friend Shared Function GetLayoutItem4(e As Object) As Object
            Return DirectCast(e, MainForm).ColumnHeader4
        End Function
        ''' <summary>
        ''' RunStartupSequence starts the worker returned here.
        ''' </summary>
        Friend Shared Function ReadInput(e As Object) As Object
            Return DirectCast(e, MainForm).BackgroundWorker3
        End Function
        ''' <summary>
        ''' ValidateAndReload starts the worker returned here, and OnWorkerDoWork is its DoWork
        ''' handler.
        ''' </summary>
        Friend Shared Function ReadCaption(e As Object) As Object
            Return DirectCast(e, MainForm).BackgroundWorker2
        End Function
        Friend Shared Sub SetTabIndex(e As Object, o As Integer)
            DirectCast(e, Control).TabIndex = o
        End Sub
        Friend Shared Sub SetLocation(e As Object, o As Point)
            DirectCast(e, Control).Location = o
        End Sub
        Friend Shared Sub SetDock(e As Object, o As DockStyle)
            DirectCast(e, Control).Dock = o
        End Sub
        ''' <summary>
        ''' SetSplitterDock matches SetDock, and SetLabelText, SetButtonText and SetFormText all set
        ''' Control.Text. Which one a caller uses does not change the effect.
        ''' </summary>
        Friend Shared Sub SetSplitterDock(e As Object, o As DockStyle)
            DirectCast(e, Control).Dock = o
        End Sub
        Friend Shared Sub SetLabelText(e As Object, o As Object)
            DirectCast(e, Control).Text = CStr(o)
        End Sub
        Friend Shared Sub SetButtonText(e As Object, o As Object)
            DirectCast(e, Control).Text = CStr(o)
        End Sub
        Friend Shared Sub SetFormText(e As Object, o As Object)
            DirectCast(e, Control).Text = CStr(o)
        End Sub
        Friend Shared Sub SetForeColor(e As Object, o As Color)
            DirectCast(e, Control).ForeColor = o
        End Sub
        Friend Shared Sub SetBackColor(e As Object, o As Color)
            DirectCast(e, Control).BackColor = o
        End Sub
        Friend Shared Sub SetFormBackColor(e As Object, o As Color)
            DirectCast(e, Control).BackColor = o
        End Sub
        ''' <summary>
        ''' These two cast to ButtonBase, so they work on any button-like control, check boxes and
        ''' radio buttons included.
        ''' </summary>
        Friend Shared Sub SetButtonUseVisualStyleBackColor(e As Object, o As Boolean)
            DirectCast(e, ButtonBase).UseVisualStyleBackColor = o
        End Sub
        Friend Shared Sub SetButtonFlatStyle(e As Object, o As FlatStyle)
            DirectCast(e, ButtonBase).FlatStyle = o
        End Sub
        Friend Shared Sub SetButtonBackColor(e As Object, o As Color)
            DirectCast(e, Control).BackColor = o
        End Sub
        Friend Shared Sub SetLabelAutoSize(e As Object, o As Boolean)
            DirectCast(e, Control).AutoSize = o
        End Sub
        Friend Shared Sub SetLabelTextAlign(e As Object, o As ContentAlignment)
            DirectCast(e, Label).TextAlign = o
        End Sub
        Friend Shared Sub SetContextMenuStrip2(e As Object, o As ContextMenuStrip)
            DirectCast(e, Control).ContextMenuStrip = o
        End Sub
        ''' <summary>
        ''' Width and text for the ListView ColumnHeader fields, which AddColumnHeaders adds to
        ''' ListView1 as a group.
        ''' </summary>
        Friend Shared Sub SetColumnHeaderWidth(e As Object, o As Integer)
            DirectCast(e, ColumnHeader).Width = o
        End Sub
        Friend Shared Sub SetColumnHeaderText(e As Object, o As Object)
            DirectCast(e, ColumnHeader).Text = CStr(o)
        End Sub
        ''' <summary>
        ''' Sets Value on the progress indicator. The startup and reload paths use it to reset the
        ''' indicator to 0 before each run.
        ''' </summary>
        Friend Shared Sub SetNumericValue(e As Object, o As Long)
            DirectCast(e, Utilities2.ProgressIndicator).Value = o
        End Sub
        ''' <summary>
        ''' ApplyOuText sets ProgressText on the indicator, while ApplyOuSecondText below sets the
        ''' general Control.Text. The two start-up paths use the second one.
        ''' </summary>
        Friend Shared Sub ApplyOuText(e As Object, o As Object)
            DirectCast(e, Utilities2.ProgressIndicator).ProgressText = CStr(o)
        End Sub
        Friend Shared Sub ApplyOuSecondText(e As Object, o As Object)
            DirectCast(e, Control).Text = CStr(o)
        End Sub
        ''' <summary>
        ''' SetVisible is how the start-up paths show MyProgress1 and how OnWorkerCompleted hides
        ''' it.
        ''' </summary>
        Friend Shared Sub SetVisible(e As Object, o As Boolean)
            DirectCast(e, Control).Visible = o
        End Sub
        Friend Shared Sub SetEnabled(e As Object, o As Boolean)
            DirectCast(e, Control).Enabled = o
        End Sub
        Friend Shared Sub SetSplitterTabStop(e As Object, o As Boolean)
            DirectCast(e, Control).TabStop = o
        End Sub
        ''' <summary>
        ''' The DataGridView configuration helpers start here. Each needs e to be the DataGridView
        ''' itself, except SetRowHeight, which works on a DataGridViewRow such as the one from
        ''' GetRowTemplate.
        ''' </summary>
        Friend Shared Sub SetSelectionMode(e As Object, o As DataGridViewSelectionMode)
            DirectCast(e, DataGridView).SelectionMode = o
        End Sub
        Friend Shared Sub SetRowHeight(e As Object, o As Integer)
            DirectCast(e, DataGridViewRow).Height = o
        End Sub
        Friend Shared Sub SetRowHeadersWidthSizeMode(e As Object, o As DataGridViewRowHeadersWidthSizeMode)
            DirectCast(e, DataGridView).RowHeadersWidthSizeMode = o
        End Sub
        Friend Shared Sub SetReadOnly(e As Object, o As Boolean)
            DirectCast(e, DataGridView).ReadOnly = o
        End Sub
        Friend Shared Sub SetMultiSelect(e As Object, o As Boolean)
            DirectCast(e, DataGridView).MultiSelect = o
        End Sub
        Friend Shared Sub SetGridColor(e As Object, o As Color)
            DirectCast(e, DataGridView).GridColor = o
        End Sub
        ''' <summary>
        ''' CustomFormat only shows when Format is DateTimePickerFormat.Custom, so both setters are
        ''' needed for a custom date display.
        ''' </summary>
        Friend Shared Sub SetFormat(e As Object, o As DateTimePickerFormat)
            DirectCast(e, DateTimePicker).Format = o
        End Sub
        Friend Shared Sub SetCustomFormat(e As Object, o As Object)
            DirectCast(e, DateTimePicker).CustomFormat = CStr(o)
        End Sub
        Friend Shared Sub SetColumnHeadersHeightSizeMode(e As Object, o As DataGridViewColumnHeadersHeightSizeMode)
            DirectCast(e, DataGridView).ColumnHeadersHeightSizeMode = o
        End Sub
        Friend Shared Sub SetColumnHeadersHeight(e As Object, o As Integer)
            DirectCast(e, DataGridView).ColumnHeadersHeight = o
        End Sub
        Friend Shared Sub SetClipboardCopyMode(e As Object, o As DataGridViewClipboardCopyMode)
            DirectCast(e, DataGridView).ClipboardCopyMode = o
        End Sub
        Friend Shared Sub SetCellStyleBackColor(e As Object, o As Color)
            DirectCast(e, DataGridViewCellStyle).BackColor = o
        End Sub
        Friend Shared Sub SetBorderStyle(e As Object, o As BorderStyle)
            DirectCast(e, DataGridView).BorderStyle = o
        End Sub
        Friend Shared Sub SetBackgroundColor(e As Object, o As Color)
            DirectCast(e, DataGridView).BackgroundColor = o
        End Sub
        ''' <summary>
        ''' Assigns a whole cell-style object rather than copying its values, so later changes to o
        ''' show up in the grid's alternating rows.
        ''' </summary>
        Friend Shared Sub SetAlternatingRowsDefaultCellStyle(e As Object, o As DataGridViewCellStyle)
            DirectCast(e, DataGridView).AlternatingRowsDefaultCellStyle = o
        End Sub
        Friend Shared Sub SetAllowUserToResizeRows(e As Object, o As Boolean)
            DirectCast(e, DataGridView).AllowUserToResizeRows = o
        End Sub
        Friend Shared Sub SetAllowUserToDeleteRows(e As Object, o As Boolean)
            DirectCast(e, DataGridView).AllowUserToDeleteRows = o
        End Sub
        Friend Shared Sub SetAllowUserToAddRows(e As Object, o As Boolean)
            DirectCast(e, DataGridView).AllowUserToAddRows = o
        End Sub
        ''' <summary>
        ''' ListView configuration helpers, meant for ListView1 and its column headers.
        ''' </summary>
        Friend Shared Sub SetView(e As Object, o As View)
            DirectCast(e, ListView).View = o
        End Sub
        Friend Shared Sub SetUseCompatibleStateImageBehavior(e As Object, o As Boolean)
            DirectCast(e, ListView).UseCompatibleStateImageBehavior = o
        End Sub
        Friend Shared Sub SetSorting(e As Object, o As SortOrder)
            DirectCast(e, ListView).Sorting = o
        End Sub
        Friend Shared Sub SetShowItemToolTips(e As Object, o As Boolean)
            DirectCast(e, ListView).ShowItemToolTips = o
        End Sub
        Friend Shared Sub SetFullRowSelect(e As Object, o As Boolean)
            DirectCast(e, ListView).FullRowSelect = o
        End Sub
        Friend Shared Sub SetFormClientSize(e As Object, o As Size)
            DirectCast(e, Form).ClientSize = o
        End Sub
        Friend Shared Sub SetFont(e As Object, o As Font)
            DirectCast(e, Control).Font = o
        End Sub
        Friend Shared Sub SetBackgroundImage(e As Object, o As Image)
            DirectCast(e, Control).BackgroundImage = o
        End Sub
        ''' <summary>
        ''' AutoScaleDimensions and AutoScaleMode together decide how a ContainerControl rescales at
        ''' a different DPI or font size than the one it was laid out with.
        ''' </summary>
        Friend Shared Sub SetAutoScaleMode(e As Object, o As AutoScaleMode)
            DirectCast(e, ContainerControl).AutoScaleMode = o
        End Sub
        Friend Shared Sub SetAutoScaleDimensions(e As Object, o As SizeF)
            DirectCast(e, ContainerControl).AutoScaleDimensions = o
        End Sub
        ''' <summary>
        ''' Used by the start-up paths before RunWorkerAsync; setting these afterwards has no effect
        ''' on a run that is already going.
        ''' </summary>
        Friend Shared Sub SetWorkerSupportsCancellation(e As Object, o As Boolean)
            DirectCast(e, System.ComponentModel.BackgroundWorker).WorkerSupportsCancellation = o
        End Sub
        Friend Shared Sub SetWorkerReportsProgress(e As Object, o As Boolean)
            DirectCast(e, System.ComponentModel.BackgroundWorker).WorkerReportsProgress = o
        End Sub
        ''' <summary>
        ''' Ends a SuspendControlLayout block. With o True, any pending layout is carried out at
        ''' once.
        ''' </summary>
        Friend Shared Sub ResumeControlLayout(e As Object, o As Boolean)
            DirectCast(e, Control).ResumeLayout(o)
        End Sub
        Friend Shared Sub PerformControlLayout(e As Object)
            DirectCast(e, Control).PerformLayout()
        End Sub
        Friend Shared Sub EndInitialization(e As Object)
            DirectCast(e, System.ComponentModel.ISupportInitialize).EndInit()
        End Sub
        ''' <summary>
        ''' Color.FromArgb with three components gives alpha 255. Each of r, g and b must be from 0
        ''' to 255, or ArgumentException is thrown.
        ''' </summary>
        Friend Shared Function CreateRgbColor(r As Integer, g As Integer, b As Integer) As Color
            Return Color.FromArgb(r, g, b)
        End Function
        Friend Shared Function GetWhiteColor() As Color
            Return Color.White
        End Function
        Friend Shared Function GetTransparentColor() As Color
            Return Color.Transparent
        End Function
        Friend Shared Function GetGradientActiveCaptionColor() As Color
            Return SystemColors.GradientActiveCaption
        End Function
        ''' <summary>
        ''' Gives the RowTemplate of a DataGridView, whose height SetRowHeight can set for new rows.
        ''' </summary>
        Friend Shared Function GetRowTemplate(e As Object) As Object
            Return DirectCast(e, DataGridView).RowTemplate
        End Function
        Friend Shared Function GetListViewColumns(e As Object) As Object
            Return DirectCast(e, ListView).Columns
        End Function
        Friend Shared Sub AddColumnHeaders(e As Object, o As ColumnHeader())
            DirectCast(e, ListView.ColumnHeaderCollection).AddRange(o)
        End Sub
        ''' <summary>
        ''' Reads a named resource from a ComponentResourceManager. The result is Nothing when the
        ''' name is not found.
        ''' </summary>
        Friend Shared Function GetResourceObject(e As Object, o As Object) As Object
            Return DirectCast(e, System.ComponentModel.ComponentResourceManager).GetObject(CStr(o))
        End Function
        ''' <summary>
        ''' IsWorkerBusy is the guard the start-up paths check before StartWorker, since
        ''' RunWorkerAsync throws on a busy worker.
        ''' </summary>
        Friend Shared Function IsWorkerBusy(e As Object) As Boolean
            Return DirectCast(e, System.ComponentModel.BackgroundWorker).IsBusy
        End Function
        Friend Shared Sub StartWorker(e As Object)
            DirectCast(e, System.ComponentModel.BackgroundWorker).RunWorkerAsync()
        End Sub
        ''' <summary>
        ''' Despite its name, RunTask only calls Control.Refresh, which invalidates e and repaints
        ''' it synchronously.
        ''' </summary>
        Friend Shared Sub RunTask(e As Object)
            DirectCast(e, Control).Refresh()
        End Sub
        Friend Shared Function GetTextBoxText(e As Object) As String
            Return DirectCast(e, TextBox).Text
        End Function
        Friend Shared Function TrimText(e As String) As String
            Return Trim(e)
        End Function
        ''' <summary>
        ''' Calls the Visual Basic string comparison, which returns -1, 0 or 1 and treats Nothing as
        ''' equal to "". With textCompare False, the comparison is binary and case-sensitive.
        ''' </summary>
        Friend Shared Function CompareStrings(a As String, b As String, textCompare As Boolean) As Integer
            Return Microsoft.VisualBasic.CompilerServices.Operators.CompareString(a, b, textCompare)
        End Function
        ''' <summary>
        ''' Only args(0) is passed on, as the sender, with EventArgs.Empty as the second argument,
        ''' so o must take an (Object, EventArgs) signature. An empty args array throws
        ''' IndexOutOfRangeException.
        ''' </summary>
        Friend Shared Sub InvokeOnControl(e As Object, o As [Delegate], args As Object())
            DirectCast(e, Control).Invoke(o, args(0), EventArgs.Empty)
        End Sub
        ''' <summary>
        ''' ShowDialog blocks the caller until the dialog closes. No owner is passed, so the current
        ''' active window is used.
        ''' </summary>
        Friend Shared Sub ShowModalDialog(e As Object)
            DirectCast(e, Form).ShowDialog()
        End Sub
        Friend Shared Function GetCurrentCell(e As Object) As Object
            Return DirectCast(e, DataGridView).CurrentCell
        End Function
        ''' <summary>
        ''' RowIndex is an Integer widened to Long here. LoadBillNumber narrows it back with CInt
        ''' before indexing the rows.
        ''' </summary>
        Friend Shared Function GetCellRowIndex(e As Object) As Long
            Return DirectCast(e, DataGridViewCell).RowIndex
        End Function
        Friend Shared Function GetGridRows(e As Object) As Object
            Return DirectCast(e, DataGridView).Rows
        End Function
        ''' <summary>
        ''' Indexing a DataGridViewRowCollection or DataGridViewCellCollection outside its range
        ''' throws ArgumentOutOfRangeException. LoadBillNumber catches that.
        ''' </summary>
        Friend Shared Function GetRowAt(e As Object, index As Integer) As Object
            Return DirectCast(e, DataGridViewRowCollection)(index)
        End Function
        Friend Shared Function GetRowCells(e As Object) As Object
            Return DirectCast(e, DataGridViewRow).Cells
        End Function
        Friend Shared Function GetCellAt(e As Object, index As Integer) As Object
            Return DirectCast(e, DataGridViewCellCollection)(index)
        End Function
        Friend Shared Function GetCellValue(e As Object) As Object
            Return DirectCast(e, DataGridViewCell).Value
        End Function
        ''' <summary>
        ''' CStr returns Nothing for Nothing but throws InvalidCastException for DBNull.Value.
        ''' </summary>
        Friend Shared Function CellToText(e As Object) As Object
            Return CStr(e)
        End Function
        ''' <summary>
        ''' Clipboard.SetText needs an STA thread and a non-empty string. LoadBillNumber calls it
        ''' from the UI thread after its empty check.
        ''' </summary>
        Friend Shared Sub CopyToClipboard(e As String)
            Clipboard.SetText(e)
        End Sub
        Friend Shared Sub TrackInstance(e As Object)
            _instances.Add(New WeakReference(e))
        End Sub
        ''' <summary>
        ''' Despite its name, SaveData loads a fresh table from RecordDataAccess.GetDataTable and
        ''' returns it after FilterBillNumbers has filtered it in place with e.
        ''' </summary>
        Friend Shared Function SaveData(e As String) As DataTable
            Return FilterBillNumbers(App.Data.RecordDataAccess.GetDataTable(), e)
        End Function
        ''' <summary>
        ''' Binds table to DataGridView1, then writes DataGridView1.Rows.Count into Label4. That
        ''' count includes the new-row placeholder when AllowUserToAddRows is True, so it can be one
        ''' more than the number of table rows.
        ''' </summary>
        Friend Shared Sub OnTableChanged(e As Object, table As DataTable, o As EventArgs)
            DirectCast(e, MainForm).DataGridView1.DataSource = table : DirectCast(e, MainForm).Label4.Text = CStr(DirectCast(e, MainForm).DataGridView1.Rows.Count)
        End Sub

        ''' <summary>
        ''' Shared by all MainForm instances. It holds only weak references, so tracked objects can
        ''' still be collected; dead entries stay in the list until something removes them.
        ''' </summary>
        Private Shared _instances As New List(Of WeakReference)

        ''' <summary>
        ''' Keeps only rows whose second column, index 1, contains text. The table passed in is
        ''' changed and returned as the same instance.
        ''' </summary>
        Friend Shared Function FilterBillNumbers(ByVal table As DataTable, ByVal text As String) As DataTable
            ' Select() returns an array snapshot of the rows, so calling Delete inside the loop
            ' does not disturb the enumeration.
            For Each row As DataRow In table.Select()
                ' InStr returns the 1-based position of text, or 0 when it is missing. With text
                ' "12", a cell "A1203" gives 2 and its row stays, while "B999" gives 0 and its row
                ' is deleted. A DBNull value in that column throws InvalidCastException in CStr.
                If InStr(CStr(row(1)), text) = 0 Then row.Delete()
            Next
            ' AcceptChanges removes the rows marked Deleted from the table and marks the remaining
            ' rows Unchanged. The returned table therefore holds only matching rows and no pending
            ' changes.
            table.AcceptChanges()
            Return table
        End Function

        ''' <summary>
        ''' InitializeComponent must come first, because the AddHandler calls below read designer
        ''' fields it creates. Before it runs, those fields are Nothing and AddHandler would throw
        ''' NullReferenceException.
        ''' </summary>
        Public Sub New()
            InitializeComponent()
            AddFormLoadHandler(Me, New EventHandler(AddressOf RunStartupSequence))
            ' Both workers report completion to OnWorkerCompleted, so one handler hides the
            ' indicator and shows errors for both paths.
            AddHandler BackgroundWorker3.RunWorkerCompleted, AddressOf OnWorkerCompleted
            AddHandler BackgroundWorker2.DoWork, AddressOf OnWorkerDoWork
            AddHandler BackgroundWorker2.RunWorkerCompleted, AddressOf OnWorkerCompleted
            ' Button2 reloads through BackgroundWorker2, Button4 exports the grid, and the
            ' context-menu item copies the selected bill number.
            AddHandler Button2.Click, AddressOf ValidateAndReload
            AddHandler Button4.Click, AddressOf OnQueryRecord
            AddHandler 复制账单号码ToolStripMenuItem.Click, AddressOf LoadBillNumber
        End Sub

    End Class
End Namespace
