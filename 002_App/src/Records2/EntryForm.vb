' A bordered entry form collects one timestamp record from text boxes and date pickers, validates
' it and saves it through DataAccess3.RecordWriter. On load it subscribes to application-wide
' progress and status events and starts a background worker that fills TextBox1's drop-down list
' from MySqlDataHelper. The worker writes the array Co and the flag 是否查询 on a worker thread, and
' RunWorkerCompleted reads them back on the UI thread, so the list is only touched after the
' worker finishes. The handlers subscribed in Load are removed in FormClosing, and those two
' handlers must stay paired.
Namespace Records2
Friend Class EntryForm


    Inherits App.Forms9.SkinForm


    <Runtime.InteropServices.DllImport("user32.dll")> _
    Public Shared Function ReleaseCapture() As Boolean
    End Function

    <Runtime.InteropServices.DllImport("user32.dll")> _
    Public Shared Function SendMessage(ByVal h As IntPtr, ByVal m As Integer, ByVal w As Integer, ByVal l As Integer) As Integer
    End Function

    Sub New()
        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        AddHandler TextBox1.DropDown, AddressOf TextBox1_DropDown
        AddHandler BackgroundWorker1.DoWork, AddressOf BackgroundWorker1_DoWork
    End Sub

    Dim Co() As String
    Dim 是否查询 As Boolean
    Dim kkkk() As String
    Dim 是否待加载 As Boolean
    Dim kkkkk() As String

    ''' <summary>
    ''' Only left-button presses on MyPanel1 or Label6 while the window is not maximized reach
    ''' DragForm; a maximized window is never dragged this way.
    ''' </summary>
    Private Sub MyButton2_MouseDown(sender As Object, e As MouseEventArgs) Handles MyPanel1.MouseDown, Label6.MouseDown
        If e.Button = MouseButtons.Left And Me.WindowState <> FormWindowState.Maximized Then
            DragForm()
        End If
    End Sub

    ''' <summary>
    ''' ReleaseCapture runs before SendMessage, and the message goes to this form's own handle.
    ''' </summary>
    Private Sub DragForm()
        ReleaseCapture()
        SendMessage(Me.Handle, &HA1, 2, 0)
    End Sub

    ''' <summary>
    ''' Removes exactly the two handlers added in Form1_Load, so the shared event source stops
    ''' calling into this form once it is closed.
    ''' </summary>
    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        RemoveHandler Application2.AppState.Events.ProgressChanged, AddressOf ON_Label_Handle_HDK
        RemoveHandler Application2.AppState.Events.StatusChanged, AddressOf ON_Label_Handle
    End Sub

    ''' <summary>
    ''' Sets the border style, hooks the events, runs ApplyLanguage and ClearState once, then starts
    ''' the lookup worker unless it is already running.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.WindowBorderStyle = FormBorderStyle.FixedSingle
        AddHandler Application2.AppState.Events.ProgressChanged, AddressOf ON_Label_Handle_HDK
        ApplyLanguage()
        AddHandler Application2.AppState.Events.StatusChanged, AddressOf ON_Label_Handle
        ClearState()
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        If Not Me.BackgroundWorker1.IsBusy Then
            ' Co is reset to a one-element array before the worker starts; DoWork passes this
            ' array to ReadRowsIntoArray.
            ReDim Co(0)
            Me.BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Runs on every ProgressChanged event and reapplies the language texts.
    ''' </summary>
    Private Sub ON_Label_Handle_HDK(e As Integer)
        ApplyLanguage()
    End Sub

    Private Sub ApplyLanguage()

    End Sub

    Private Sub ClearState()

    End Sub

    ''' <summary>
    ''' Runs on every StatusChanged event and reruns ClearState.
    ''' </summary>
    Private Sub ON_Label_Handle(e As String)
        ClearState()
    End Sub

    ''' <summary>
    ''' Save flow: the record is read from the controls, and both Label and Notes must be non-blank
    ''' after trimming, otherwise only the 23724 message is shown.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim record As New App.Timing.TimestampRecord
        record = ReadRecord()
        If Trim(record.Label) <> "" And Trim(record.Notes) <> "" Then
            ' When HasMatchingRecord finds no record for the label, the user must first confirm
            ' the prompt, and Cancel saves nothing; when a match exists, the record is saved
            ' without asking.
            If Not DataLayer.DataAccess16.HasMatchingRecord(record.Label) Then
                Dim confirm As New App.Dialogs3.PromptForm(Localization3.ResourceLookup.GetString(34802), Localization3.ResourceLookup.GetString(16034))
                If confirm.ShowDialog() = DialogResult.OK Then
                    ' On success the inputs are reset by 清空 before the confirmation dialog. On
                    ' failure the typed values stay so the user can retry.
                    If DataAccess3.RecordWriter.SaveRecord(record) Then
                        清空()
                        Dim saved As New App.Dialogs.DraggableForm(Localization3.ResourceLookup.GetString(34840), Localization3.ResourceLookup.GetString(3332))
                        saved.ShowDialog()
                    Else
                        Dim failed As New App.Dialogs.DraggableForm(Localization3.ResourceLookup.GetString(34854), Localization3.ResourceLookup.GetString(3332))
                        failed.ShowDialog()
                    End If
                End If
            Else
                If DataAccess3.RecordWriter.SaveRecord(record) Then
                    清空()
                    Dim saved As New App.Dialogs.DraggableForm(Localization3.ResourceLookup.GetString(34840), Localization3.ResourceLookup.GetString(3332))
                    saved.ShowDialog()
                Else
                    Dim failed As New App.Dialogs.DraggableForm(Localization3.ResourceLookup.GetString(34854), Localization3.ResourceLookup.GetString(3332))
                    failed.ShowDialog()
                End If
            End If
        Else
            Dim missing As New App.Dialogs.DraggableForm(Localization3.ResourceLookup.GetString(23724), Localization3.ResourceLookup.GetString(3332))
            missing.ShowDialog()
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub PngButton1_Click(sender As Object, e As EventArgs) Handles PngButton1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Restores the blank entry state used after a successful save: text fields are emptied,
    ''' TextBox3, TextBox4 and TextBox6 get the 4322 resource text, TextBox11 gets the 12904 text,
    ''' and both date pickers go back to the current time.
    ''' </summary>
    Private Sub 清空()
        TextBox1.Text = ""
        TextBox3.Text = Localization3.ResourceLookup.GetString(4322)
        TextBox4.Text = Localization3.ResourceLookup.GetString(4322)
        TextBox5.Text = ""
        DateTimePicker1.Value = Now
        TextBox6.Text = Localization3.ResourceLookup.GetString(4322)
        TextBox7.Text = ""
        DateTimePicker4.Value = Now
        TextBox8.Text = ""
        TextBox10.Text = ""
        TextBox11.Text = Localization3.ResourceLookup.GetString(12904)
        TextBox9.Text = ""
        TextBox12.Text = ""
    End Sub

    ''' <summary>
    ''' Builds a new record straight from the controls without validation. Val keeps only the
    ''' leading numeric part, so "12abc" becomes 12 and an empty box becomes 0.
    ''' </summary>
    Private Function ReadRecord() As App.Timing.TimestampRecord
        Dim record As New App.Timing.TimestampRecord
        record.Label = TextBox1.Text
        record.Weight = Val(TextBox3.Text)
        record.Offset = Val(TextBox4.Text)
        record.Title = TextBox5.Text
        record.CheckedAt = DateTimePicker1.Value
        record.Scale = Val(TextBox6.Text)
        record.Notes = TextBox7.Text
        record.StartedAt = DateTimePicker4.Value
        record.Prefix = TextBox8.Text
        record.Owner = TextBox10.Text
        record.Marker = TextBox11.Text
        record.Suffix = TextBox9.Text
        record.Tag = TextBox12.Text
        Return record
    End Function

    ''' <summary>
    ''' Each context-menu item sends a key sequence from the resource table to the focused control
    ''' with SendKeys, so the edit action applies wherever the caret currently is.
    ''' </summary>
    Private Sub 剪切ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 剪切ToolStripMenuItem1.Click
        SendKeys.Send(Localization3.ResourceLookup.GetString(23744))
    End Sub

    Private Sub 复制ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 复制ToolStripMenuItem1.Click
        SendKeys.Send(Localization3.ResourceLookup.GetString(23752))
    End Sub

    Private Sub 粘贴ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 粘贴ToolStripMenuItem1.Click
        SendKeys.Send(Localization3.ResourceLookup.GetString(23760))
    End Sub

    Private Sub 全选ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 全选ToolStripMenuItem1.Click
        SendKeys.Send(Localization3.ResourceLookup.GetString(23768))
    End Sub

    Private Sub 删除ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 删除ToolStripMenuItem1.Click
        SendKeys.Send(Localization3.ResourceLookup.GetString(23776))
    End Sub

    ''' <summary>
    ''' Filters keys for a numeric box: anything other than a digit, backspace or the 24754
    ''' character is rejected.
    ''' </summary>
    Private Sub TextBox3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox3.KeyPress
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = Chr(8) Or CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(24754) Then
            ' The 24754 character is accepted at most once and never as the first character. For
            ' example, if the box holds "12" it is accepted, and a second press is rejected.
            If CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(24754) And InStr(TextBox3.Text, Localization3.ResourceLookup.GetString(24754), CompareMethod.Binary) > 0 Then
                e.Handled = True
            ElseIf CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(24754) Then
                If TextBox3.Text.Length > 0 Then
                    e.Handled = False
                Else
                    e.Handled = True
                End If
            ElseIf TextBox3.Text = Localization3.ResourceLookup.GetString(4322) And CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(4322) Then
                e.Handled = True
            Else
                e.Handled = False
            End If
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same filter as TextBox3_KeyPress, applied to TextBox4; a change to one filter has to be
    ''' copied to all three.
    ''' </summary>
    Private Sub TextBox4_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox4.KeyPress
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = Chr(8) Or CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(24754) Then
            If CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(24754) And InStr(TextBox4.Text, Localization3.ResourceLookup.GetString(24754), CompareMethod.Binary) > 0 Then
                e.Handled = True
            ElseIf CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(24754) Then
                If TextBox4.Text.Length > 0 Then
                    e.Handled = False
                Else
                    e.Handled = True
                End If
            ElseIf TextBox4.Text = Localization3.ResourceLookup.GetString(4322) And CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(4322) Then
                e.Handled = True
            Else
                e.Handled = False
            End If
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same filter again for TextBox6, the third numeric field read by ReadRecord.
    ''' </summary>
    Private Sub TextBox6_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox6.KeyPress
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = Chr(8) Or CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(24754) Then
            If CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(24754) And InStr(TextBox6.Text, Localization3.ResourceLookup.GetString(24754), CompareMethod.Binary) > 0 Then
                e.Handled = True
            ElseIf CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(24754) Then
                If TextBox6.Text.Length > 0 Then
                    e.Handled = False
                Else
                    e.Handled = True
                End If
            ElseIf TextBox6.Text = Localization3.ResourceLookup.GetString(4322) And CStr(e.KeyChar) = Localization3.ResourceLookup.GetString(4322) Then
                e.Handled = True
            Else
                e.Handled = False
            End If
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Autocomplete is switched off while the drop-down list is open, and TextBox1_DropDownClosed
    ''' turns it back on. This handler is attached in the constructor, not by Handles.
    ''' </summary>
    Private Sub TextBox1_DropDown(sender As Object, e As EventArgs)
        TextBox1.AutoCompleteMode = AutoCompleteMode.None
    End Sub

    ''' <summary>
    ''' Runs on a worker thread, so it must not touch controls; it only stores the lookup result
    ''' flag, and RunWorkerCompleted reads the data afterwards.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        是否查询 = MySqlAccess.MySqlDataHelper.ReadRowsIntoArray(Co)
    End Sub

    ''' <summary>
    ''' Restores the same autocomplete settings that RunWorkerCompleted sets, drawing suggestions
    ''' from the list items.
    ''' </summary>
    Private Sub TextBox1_DropDownClosed(sender As Object, e As EventArgs) Handles TextBox1.DropDownClosed
        TextBox1.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        TextBox1.AutoCompleteSource = AutoCompleteSource.ListItems
    End Sub

    ''' <summary>
    ''' Back on the UI thread: the list is cleared first, so a rerun does not duplicate entries.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Me.TextBox1.Items.Clear()

        ' Items are added from index 0 through UBound(Co) only when the lookup reported success;
        ' otherwise the list stays empty but autocomplete is still enabled.
        If 是否查询 Then
            For Start As Long = 0 To UBound(Co)
                Me.TextBox1.Items.Add(Co(Start))
            Next
        End If

        Me.TextBox1.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        Me.TextBox1.AutoCompleteSource = AutoCompleteSource.ListItems
    End Sub

End Class

End Namespace
