' Lists stored records and edits them on a settings tab. A BackgroundWorker loads the record keys
' off the UI thread, and its completion handler fills ListView1 with each key and its SecondText.
' Clicking a list row loads that record into the text boxes and restores TreeView1's check marks
' from the record's Note field. The buttons validate the text boxes and save through
' DataAccessHelper, then reload the list. Button4 stores the tree's check marks back into Note.
' Load subscribes to two shared AppState events, and FormClosing must unsubscribe them so the
' shared event source does not keep the closed form alive.
Imports Localization3
Imports App.Dialogs
Imports App.Dialogs3
Imports App.Workflow
Imports DataAccess8

Namespace Ledger.Views
Partial Friend Class FirstTabPage

    ''' <summary>
    ''' Filled by the background load and read by RunWorkerCompleted; _hasRecords guards that read
    ''' so an unfilled array is never indexed.
    ''' </summary>
    Private _recordKeys As String()
    Private _hasRecords As Boolean
    ''' <summary>
    ''' The record last picked in ListView1, which Button4 saves. It starts empty, so Button4
    ''' refuses until a row is clicked.
    ''' </summary>
    Private _currentRecord As WorkflowState = New WorkflowState()

    Public Sub New()
        PrepareInstance(Me)

        InitializeComponent()

        ' These handlers are attached after InitializeComponent because the controls exist only
        ' from that call on. Button1 is wired by Handles, and Buttons 2 and 3 are wired here.
        AddHandler BackgroundWorker1.DoWork, AddressOf BackgroundWorker1_DoWork
        AddHandler Button2.Click, AddressOf Button2_Click
        AddHandler Button3.Click, AddressOf Button3_Click
    End Sub

    Private Sub FirstTabPage_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        Dim mainWindow As App.Ui.快递出账易综合版 = Application.OpenForms.OfType(Of App.Ui.快递出账易综合版)().FirstOrDefault()
        ' Clears a flag on the open form of that type, if one is open, so it knows this tab is no
        ' longer bound.
        If mainWindow IsNot Nothing Then mainWindow._pendingItem._firstTabBound = False
        ' These removals pair with the AddHandler calls in Load and must name the same methods, or
        ' the closed form stays subscribed.
        RemoveHandler Application2.AppState.Events.ProgressChanged, AddressOf OnProgressChanged
        RemoveHandler Application2.AppState.Events.StatusChanged, AddressOf OnMessageReceived
    End Sub

    Private Sub FirstTabPage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        ' The IsBusy check avoids the InvalidOperationException that RunWorkerAsync throws while a
        ' run is in progress.
        If Not BackgroundWorker1.IsBusy Then
            BackgroundWorker1.RunWorkerAsync()
        End If

        ' The tree has seven top-level nodes at indexes 0 to 6, each expanded. BuildCheckedText
        ' and ImportCheckedNodes encode positions as index plus 10, so these nodes are codes 10 to
        ' 16, and adding or reordering nodes changes the meaning of stored Note values.
        TreeView1.Nodes.Add(ResourceLookup.GetString(8718))
        TreeView1.Nodes(0).Nodes.Add(ResourceLookup.GetString(59948))
        TreeView1.Nodes(0).Nodes.Add(ResourceLookup.GetString(10766))
        TreeView1.Nodes(0).Nodes.Add(ResourceLookup.GetString(59564))
        TreeView1.Nodes(0).ExpandAll()

        TreeView1.Nodes.Add(ResourceLookup.GetString(12118))
        TreeView1.Nodes(1).Nodes.Add(ResourceLookup.GetString(12118))
        TreeView1.Nodes(1).Nodes.Add(ResourceLookup.GetString(12242))
        TreeView1.Nodes(1).Nodes.Add(ResourceLookup.GetString(12418))
        TreeView1.Nodes(1).Nodes.Add(ResourceLookup.GetString(20890))
        TreeView1.Nodes(1).Nodes.Add(ResourceLookup.GetString(20898))
        TreeView1.Nodes(1).Nodes.Add(ResourceLookup.GetString(20906))
        TreeView1.Nodes(1).Nodes.Add(ResourceLookup.GetString(50206))
        TreeView1.Nodes(1).ExpandAll()

        TreeView1.Nodes.Add(ResourceLookup.GetString(25734))
        TreeView1.Nodes(2).Nodes.Add(ResourceLookup.GetString(25722))
        TreeView1.Nodes(2).Nodes.Add(ResourceLookup.GetString(25450))
        TreeView1.Nodes(2).Nodes.Add(ResourceLookup.GetString(11844))
        TreeView1.Nodes(2).Nodes.Add(ResourceLookup.GetString(25642))
        TreeView1.Nodes(2).ExpandAll()

        TreeView1.Nodes.Add(ResourceLookup.GetString(12016))
        TreeView1.Nodes(3).Nodes.Add(ResourceLookup.GetString(59960))
        TreeView1.Nodes(3).Nodes.Add(ResourceLookup.GetString(59972))
        TreeView1.Nodes(3).Nodes.Add(ResourceLookup.GetString(59984))
        TreeView1.Nodes(3).Nodes.Add(ResourceLookup.GetString(59996))
        TreeView1.Nodes(3).ExpandAll()

        TreeView1.Nodes.Add(ResourceLookup.GetString(12040))
        TreeView1.Nodes(4).Nodes.Add(ResourceLookup.GetString(35144))
        TreeView1.Nodes(4).Nodes.Add(ResourceLookup.GetString(35268))
        TreeView1.Nodes(4).Nodes.Add(ResourceLookup.GetString(35014))
        TreeView1.Nodes(4).ExpandAll()

        TreeView1.Nodes.Add(ResourceLookup.GetString(60008))
        TreeView1.Nodes(5).Nodes.Add(ResourceLookup.GetString(60020))
        TreeView1.Nodes(5).Nodes.Add(ResourceLookup.GetString(9928))
        TreeView1.Nodes(5).Nodes.Add(ResourceLookup.GetString(9970))
        TreeView1.Nodes(5).Nodes.Add(ResourceLookup.GetString(10010))
        TreeView1.Nodes(5).Nodes.Add(ResourceLookup.GetString(10046))
        TreeView1.Nodes(5).Nodes.Add(ResourceLookup.GetString(60032))
        TreeView1.Nodes(5).Nodes.Add(ResourceLookup.GetString(10122))
        TreeView1.Nodes(5).ExpandAll()

        TreeView1.Nodes.Add(ResourceLookup.GetString(12082))
        TreeView1.Nodes(6).Nodes.Add(ResourceLookup.GetString(36340))
        TreeView1.Nodes(6).Nodes.Add(ResourceLookup.GetString(36274))
        TreeView1.Nodes(6).ExpandAll()

        AddHandler Application2.AppState.Events.ProgressChanged, AddressOf OnProgressChanged
        ' Each refresh runs once right after subscribing, so the tab shows the current state
        ' before the first event arrives.
        RefreshProgress()
        AddHandler Application2.AppState.Events.StatusChanged, AddressOf OnMessageReceived
        RefreshMessages()
    End Sub

    ''' <summary>
    ''' Runs on a worker thread and touches no controls. _hasRecords is reset first so a failed
    ''' query leaves the list empty.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        _hasRecords = False
        _hasRecords = DataAccessHelper.FillStringArrayFromQuery(_recordKeys)
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork, so controls can be updated here. The list is rebuilt
    ''' from scratch, with one LoadRecord call per key to fetch the second column.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ListView1.Items.Clear()
        If _hasRecords Then
            For i As Long = 0 To UBound(_recordKeys)
                Dim item As New ListViewItem(_recordKeys(CInt(i)))
                Dim record As New WorkflowState
                record = CType(DataAccessHelper.LoadRecord(_recordKeys(CInt(i))), WorkflowState)
                item.SubItems.Add(record.SecondText)
                ListView1.Items.Add(item)
            Next
        End If
    End Sub

    Private Sub ApplyRecord(ByVal record As WorkflowState)
        TextBox1.Text = record.FirstText
        TextBox2.Text = record.SecondText
        TextBox3.Text = record.ThirdText
        TextBox4.Text = record.Prefix
    End Sub

    Private Function ReadRecord() As WorkflowState
        Dim record As New WorkflowState
        record.FirstText = TextBox1.Text
        record.SecondText = TextBox2.Text
        record.ThirdText = TextBox3.Text
        record.Prefix = TextBox4.Text
        Return record
    End Function

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim record As New WorkflowState
        record = ReadRecord()

        ' Both fields are required. The short-length check comes next, then the duplicate check,
        ' so a save is tried only when all three pass.
        If record.SecondText <> "" And record.FirstText <> "" Then
            If TextBox3.Text.Length < 3 Then
                Dim shortTip As New DraggableForm(ResourceLookup.GetString(60044), ResourceLookup.GetString(3332))
                shortTip.ShowDialog()
            Else
                If DataAccessHelper.CheckRecordExists(record.SecondText, record.FirstText) Then
                    Dim existsTip As New DraggableForm(ResourceLookup.GetString(60068), ResourceLookup.GetString(3332))
                    existsTip.ShowDialog()
                Else
                    ' IsReady is set only when the flag query returns False; otherwise it keeps
                    ' the value a new WorkflowState has.
                    If Not DataAccessHelper.ReadFlagFromQuery() Then
                        record.IsReady = True
                    End If
                    If DataAccessHelper.SaveRecordParameters(record) Then
                        Dim savedTip As New DraggableForm(ResourceLookup.GetString(34840), ResourceLookup.GetString(3332))
                        savedTip.ShowDialog()
                    Else
                        Dim failedTip As New DraggableForm(ResourceLookup.GetString(34854), ResourceLookup.GetString(3332))
                        failedTip.ShowDialog()
                    End If
                End If

                ' The list is reloaded whether the record already existed, saved or failed. It is
                ' skipped only when validation fails.
                BackgroundWorker1.WorkerReportsProgress = True
                BackgroundWorker1.WorkerSupportsCancellation = True
                If Not BackgroundWorker1.IsBusy Then
                    BackgroundWorker1.RunWorkerAsync()
                End If
            End If
        Else
            Dim emptyTip As New DraggableForm(ResourceLookup.GetString(60096), ResourceLookup.GetString(3332))
            emptyTip.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Validates like Button1 but skips the duplicate check and the IsReady step, saving with
    ''' SaveRecordSimple instead.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim record As WorkflowState = ReadRecord()
        If record.SecondText = "" Or record.FirstText = "" Then
            Dim emptyTip As New DraggableForm(ResourceLookup.GetString(60096), ResourceLookup.GetString(3332))
            emptyTip.ShowDialog()
        ElseIf TextBox3.Text.Length < 3 Then
            Dim shortTip As New DraggableForm(ResourceLookup.GetString(60044), ResourceLookup.GetString(3332))
            shortTip.ShowDialog()
        Else
            ShowSaveResult(DataAccessHelper.SaveRecordSimple(record))
        End If
    End Sub

    ''' <summary>
    ''' Needs only the two required fields, not the length rule. The helper's Boolean result is
    ''' reported like a save.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim record As WorkflowState = ReadRecord()
        If record.SecondText = "" Or record.FirstText = "" Then
            Dim emptyTip As New DraggableForm(ResourceLookup.GetString(60096), ResourceLookup.GetString(3332))
            emptyTip.ShowDialog()
        Else
            ShowSaveResult(DataAccessHelper.ExecuteAffectedCheck(record.SecondText, record.FirstText))
        End If
    End Sub

    ''' <summary>
    ''' Shows the saved or failed message from one pair of resource ids, then reloads the list if no
    ''' load is running.
    ''' </summary>
    Private Sub ShowSaveResult(ByVal saved As Boolean)
        Dim tip As New DraggableForm(ResourceLookup.GetString(If(saved, 34840, 34854)), ResourceLookup.GetString(3332))
        tip.ShowDialog()
        If Not BackgroundWorker1.IsBusy Then
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

    Private Sub ListView1_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles ListView1.MouseClick
        Try
            If ListView1.SelectedItems.Count <> 0 Then
                ' The key is the first column of the first selected row, the same text
                ' RunWorkerCompleted put there.
                Dim selectedKey As String = ListView1.SelectedItems(0).SubItems(0).Text
                _currentRecord = DataAccessHelper.LoadRecord(selectedKey)
                ' The text boxes are filled only when the record has a FirstText, but the labels
                ' and tree are updated either way.
                If _currentRecord.FirstText <> "" Then
                    ApplyRecord(_currentRecord)
                End If
                Label6.Text = _currentRecord.FirstText
                Label7.Text = _currentRecord.SecondText
                ImportCheckedNodes()
            End If
        Catch ex As Exception
            ' On any load error the selection is reset to an empty record, so Button4 then shows
            ' its empty-record message instead of saving stale data.
            _currentRecord = New WorkflowState()
            Label6.Text = ""
            Label7.Text = ""
            ClearNodeChecks()
            Dim loadTip As New DraggableForm(ex.Message, ResourceLookup.GetString(3332))
            loadTip.ShowDialog()
        End Try
    End Sub

    Private Sub ImportCheckedNodes()
        Dim codes As String()
        Dim i As Integer

        ClearNodeChecks()
        ' A Nothing Note becomes an empty string. Split then gives one empty element, and the
        ' length checks below skip it.
        codes = If(_currentRecord.Note, "").Split(","c)

        Try
            If codes.Length > 0 Then
                For i = 0 To codes.Length - 1
                    ' A two-character code checks a top-level node, and a four-character code
                    ' checks a child node. For example, "1213" gives parent 12-10=2 and child
                    ' 13-10=3, which is TreeView1.Nodes(2).Nodes(3). A code that maps outside the
                    ' tree throws, and the empty Catch skips just that code.
                    If Len(codes(i)) = 2 Then
                        Try
                            TreeView1.Nodes(CInt(Val(codes(i))) - 10).Checked = True
                        Catch ex As Exception
                        End Try
                    ElseIf Len(codes(i)) = 4 Then
                        Dim parentCode As String = Mid(codes(i), 1, 2)
                        Dim childCode As String = Mid(codes(i), 3, 2)
                        Try
                            TreeView1.Nodes(CInt(Val(parentCode)) - 10).Nodes(CInt(Val(childCode)) - 10).Checked = True
                        Catch ex As Exception
                        End Try
                    End If
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The inverse of ImportCheckedNodes. Each checked top node i adds CStr(10+i), and each checked
    ''' child j under it adds CStr(10+i) &amp; CStr(10+j), for example "1213" for Nodes(2).Nodes(3),
    ''' with the looked-up separator after every code. Adding 10 keeps every index two digits wide
    ''' while there are fewer than 90 nodes per level.
    ''' </summary>
    Private Function BuildCheckedText() As String
        Dim text As String = ""
        For i As Integer = 0 To TreeView1.Nodes.Count - 1
            If TreeView1.Nodes(i).Checked Then
                text = text & CStr(10 + i) & ResourceLookup.GetString(7364)
            End If
            For j As Integer = 0 To TreeView1.Nodes(i).Nodes.Count - 1
                If TreeView1.Nodes(i).Nodes(j).Checked Then
                    text = text & CStr(10 + i) & CStr(10 + j) & ResourceLookup.GetString(7364)
                End If
            Next
        Next
        Return text
    End Function

    ''' <summary>
    ''' Called before each import so that checks from a previously selected record do not carry
    ''' over.
    ''' </summary>
    Private Sub ClearNodeChecks()
        For i As Integer = 0 To TreeView1.Nodes.Count - 1
            TreeView1.Nodes(i).Checked = False
            For j As Integer = 0 To TreeView1.Nodes(i).Nodes.Count - 1
                TreeView1.Nodes(i).Nodes(j).Checked = False
            Next
        Next
    End Sub

    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Three checks run in order: permission for the current user, a record selected with both
        ' fields set, then user confirmation. A success message is shown only when SaveRecordShort
        ' returns True.
        If ab.PermissionChecker.HasPermission(ResourceLookup.GetString(60184), Application2.AppState.CurrentUser.Note, Application2.AppState.CurrentUser.IsReady) Then
            If _currentRecord.FirstText <> "" And _currentRecord.SecondText <> "" Then
                Dim prompt As New PromptForm(ResourceLookup.GetString(60196) & _currentRecord.FirstText & ResourceLookup.GetString(60214), ResourceLookup.GetString(16034))
                If prompt.ShowDialog() = DialogResult.OK Then
                    ' Note is overwritten with the tree's current checks, so nodes left unchecked
                    ' drop out of the stored value.
                    _currentRecord.Note = BuildCheckedText()
                    If DataAccessHelper.SaveRecordShort(_currentRecord) Then
                        Dim savedTip As New DraggableForm(ResourceLookup.GetString(60234), ResourceLookup.GetString(3332))
                        savedTip.ShowDialog()
                    End If
                End If
            Else
                Dim emptyTip As New DraggableForm(ResourceLookup.GetString(60252), ResourceLookup.GetString(3332))
                emptyTip.ShowDialog()
            End If
        Else
            Dim deniedTip As New DraggableForm(ResourceLookup.GetString(60270), ResourceLookup.GetString(3332))
            deniedTip.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' The pushed value is unused. The handler just calls RefreshProgress, the same routine Load
    ''' calls once after subscribing.
    ''' </summary>
    Private Sub OnProgressChanged(ByVal value As Integer)
        RefreshProgress()
    End Sub

    Private Sub RefreshProgress()
    End Sub

    Private Sub RefreshMessages()
    End Sub

    ''' <summary>
    ''' The message text is unused. The handler only calls RefreshMessages.
    ''' </summary>
    Private Sub OnMessageReceived(ByVal message As String)
        RefreshMessages()
    End Sub

    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TextBox2.KeyPress
        ' Only digits and backspace (ChrW(8)) are let through. Every other typed key is marked
        ' handled and so discarded.
        If Not (Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(8)) Then
            e.Handled = True
        End If
    End Sub

End Class
End Namespace
