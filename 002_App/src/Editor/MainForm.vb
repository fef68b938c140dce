' A text editor form that opens and saves text files, re-applies syntax highlighting to the editor
' on every text change, and evaluates the editor text as an expression on demand. Edit buttons and
' context-menu items all forward standard keystrokes through SendKeys rather than calling the
' RichTextBox directly. The open and save paths share the content field, which holds the current
' file path and decides whether Save writes directly or first asks for a name. On load the form
' subscribes two handlers to the application event hub, and it removes them again when it closes.
' The borderless title area is dragged through two user32 calls.
Imports System.IO
Imports System.Text
Imports OdeToCode.Utility
Imports SyntaxHighlighting

Namespace Editor
Partial Friend Class MainForm
    Inherits Global.App.Forms9.SkinForm
    <System.Runtime.InteropServices.DllImport("user32.dll")> _
    Public Shared Function ReleaseCapture() As Boolean
    End Function
    <System.Runtime.InteropServices.DllImport("user32.dll")> _
    Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function

    ''' <summary>
    ''' Full path of the file being edited. An empty string marks a document with no file yet, which
    ''' makes SaveDocument fall through to SaveDocumentAs.
    ''' </summary>
    Private content As String

    ''' <summary>
    ''' Save, Save As and close are wired here with AddHandler because those handlers have no
    ''' Handles clause.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddHandler btnSave.Click, AddressOf SaveDocument
        AddHandler btnSaveAs.Click, AddressOf SaveDocumentAs
        AddHandler ToolStripButton1.Click, AddressOf CloseEditor
    End Sub

    Private Sub btnCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCut.Click
        ' SendKeys delivers the keystroke to whichever control has keyboard focus, so the cut
        ' applies there rather than always to RichTextBox1.
        SendKeys.Send("^x")
    End Sub

    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        SendKeys.Send("^c")
    End Sub

    Private Sub btnPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPaste.Click
        SendKeys.Send("^v")
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        SendKeys.Send("{del}")
    End Sub

    Private Sub btnRunScript_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRunScript.Click
        Try
            ' The whole editor text is evaluated as a single expression. Any exception, whether
            ' from a syntax error or a bad value, only changes the summary text.
            Dim result As Double = Evaluator.EvalToDouble(RichTextBox1.Text)
            TextBox1.Text = "摘要:" + result.ToString
        Catch ex As Exception
            TextBox1.Text = "摘要:代码错误."
        End Try
    End Sub

    Private Sub 复制ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 复制ToolStripMenuItem.Click
        SendKeys.Send("^c")
    End Sub

    Private Sub 粘贴ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 粘贴ToolStripMenuItem.Click
        SendKeys.Send("^v")
    End Sub

    Private Sub 剪贴ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 剪贴ToolStripMenuItem.Click
        SendKeys.Send("^x")
    End Sub

    Private Sub 删除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除ToolStripMenuItem.Click
        SendKeys.Send("{del}")
    End Sub

    Private Sub RichTextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBox1.TextChanged
        ' The highlighting is built in a hidden RichTextBox, and its RTF is then copied back in
        ' one assignment.
        Dim box As RichTextBox
        Dim selStart As Long
        Dim syntax As CSyntax
        box = New RichTextBox()
        ' The caret position is saved first because assigning Rtf replaces the content and moves
        ' the selection.
        selStart = RichTextBox1.SelectionStart
        box.Text = RichTextBox1.Text
        syntax = New CSyntax
        syntax.HighLightRichEdit(box)
        RichTextBox1.Rtf = box.Rtf
        box.Dispose()
        ' For example, a caret at 12 before the edit is put back at 12 once the highlighted RTF is
        ' in place.
        RichTextBox1.SelectionStart = CInt(selStart)
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        RichTextBox1.Text = ""
        ' The path is cleared so that the next Save prompts for a file name instead of overwriting
        ' the previous file.
        content = ""
        ToolStripStatusLabel1.Text = content
    End Sub

    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        Dim op As New OpenFileDialog()
        op.Filter = "文本文件|*.txt||"
        op.FilterIndex = 2
        op.RestoreDirectory = True
        op.InitialDirectory = Application.StartupPath & ""
        If op.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            content = op.FileName
            ToolStripStatusLabel1.Text = content
            ' ReadFile returns an empty string for a missing or unreadable file, so a bad pick
            ' clears the editor rather than raising an error.
            RichTextBox1.Text = ReadFile(content)
            Dim syntax As New CSyntax
            syntax.HighLightRichEdit(RichTextBox1)
        End If
    End Sub

    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click
        SendKeys.Send("^a")
    End Sub

    ''' <summary>
    ''' Returns the file's text, or String.Empty for an empty path, a missing file or any exception.
    ''' </summary>
    Public Function ReadFile(ByVal uc As String) As String
        Dim a As FileStream
        Dim b As StreamReader
        Dim c As String
        Dim tf As Boolean
        tf = uc = ""
        If tf Then
            ReadFile = String.Empty
        Else
            Try
                tf = File.Exists(uc)
                If tf Then
                    ' FileShare.ReadWrite allows the file to be opened even while another process
                    ' holds it open for writing.
                    a = New FileStream(uc, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                    ' Encoding.Default is the system's default code page on .NET Framework, and
                    ' WriteFile uses the same one, so a file saved here reads back unchanged.
                    b = New StreamReader(a, Encoding.Default)
                    c = b.ReadToEnd.ToString
                    b.Close()
                    a.Close()
                    ReadFile = c
                Else
                    ReadFile = String.Empty
                End If
            Catch ex As Exception
                ReadFile = String.Empty
            End Try
        End If
        ' Returns the implicit function variable that one of the branches above has set.
        Return ReadFile
    End Function

    ''' <summary>
    ''' um picks the mode: 1 appends, and 2 or any other value creates or truncates the file.
    ''' Returns a non-empty marker string on success and String.Empty for an empty path or any
    ''' failure.
    ''' </summary>
    Public Function WriteFile(ByVal uc As String, ByVal um As Int32, ByVal one As String) As Object
        Dim file As FileStream
        Dim fil As StreamWriter
        Dim va As Boolean
        Dim ul As FileMode
        va = uc = ""
        If va Then
            WriteFile = String.Empty
            Exit Function
        End If
        Select Case um
            Case 1
                ul = FileMode.Append
            Case 2
                ul = FileMode.Create
            Case Else
                ul = FileMode.Create
        End Select
        Try
            file = New FileStream(uc, ul)
            fil = New StreamWriter(file, Encoding.Default)
            ' WriteLine adds a line terminator after the text.
            fil.WriteLine(one)
            fil.Close()
            file.Close()
            WriteFile = "复制OK!"
        Catch Err As Exception
            WriteFile = String.Empty
        End Try
    End Function

    Private Sub SaveDocument(ByVal sender As Object, ByVal e As EventArgs)
        ' A document without a path goes through the dialog. Otherwise it overwrites the known
        ' file with mode 2.
        If content = "" Then
            SaveDocumentAs(sender, e)
        Else
            WriteFile(content, 2, RichTextBox1.Text)
        End If
    End Sub

    Private Sub SaveDocumentAs(ByVal sender As Object, ByVal e As EventArgs)
        Dim sv As New SaveFileDialog()
        sv.Filter = "文本文件|*.txt"
        sv.RestoreDirectory = True
        If sv.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' The path and status label change only when the dialog returns OK, so Cancel keeps
            ' the previous path.
            content = sv.FileName
            ToolStripStatusLabel1.Text = content
            WriteFile(content, 2, RichTextBox1.Text)
        End If
    End Sub

    Private Sub CloseEditor(ByVal sender As Object, ByVal e As EventArgs)
        Me.Close()
    End Sub

    Private Sub PngButton1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PngButton1.MouseClick
        Me.Close()
    End Sub

    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Pairs with the AddProgressHandler and AddStatusHandler calls in Load, using delegates to the same two handlers.
        Global.Application2.AppState.Events.RemoveProgressHandler(New Global.Events.EventHub.ProgressHandler(AddressOf OnProgressChanged))
        Global.Application2.AppState.Events.RemoveStatusHandler(New Global.Events.EventHub.StringEventHandler(AddressOf OnStatusChanged))
    End Sub

    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Me.WindowBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        ' The form is shown and painted before the hub subscriptions are made.
        Me.Show()
        Me.Refresh()
        ' Each subscription is followed by a refresh, so the form shows the current state without
        ' waiting for the next event.
        Global.Application2.AppState.Events.AddProgressHandler(New Global.Events.EventHub.ProgressHandler(AddressOf OnProgressChanged))
        RefreshProgress()
        Global.Application2.AppState.Events.AddStatusHandler(New Global.Events.EventHub.StringEventHandler(AddressOf OnStatusChanged))
        RefreshStatus()
    End Sub

    Private Sub OnProgressChanged(ByVal value As Int32)
        RefreshProgress()
    End Sub

    Private Sub RefreshProgress()

    End Sub

    Private Sub RefreshStatus()

    End Sub

    Private Sub OnStatusChanged(ByVal message As String)
        RefreshStatus()
    End Sub

    Private Sub TitleBar_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseDown, Label6.MouseDown
        ' Dragging starts only on a left-button press, and never while the window is maximized.
        If e.Button = System.Windows.Forms.MouseButtons.Left And Not Me.WindowState = FormWindowState.Maximized Then
            MoveForm()
        End If
    End Sub

    Private Sub MoveForm()
        '实现窗体的无痕移动
        ReleaseCapture()
        ' ReleaseCapture runs first so the pressed control gives up the mouse before the message
        ' is sent to the form's own handle.
        SendMessage(Me.Handle, &HA1, 2, 0)
    End Sub

End Class
End Namespace
