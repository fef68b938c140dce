Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Net.Mail
Imports AlreTor
Namespace App.Editing
Partial Friend Class DataEntryForm
    Inherits App.Forms9.SkinForm

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents PngButton1 As Buttons.PngButton
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CutMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelectAllMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Worker As System.ComponentModel.BackgroundWorker
    Friend WithEvents TextBox1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents TextBox2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox17 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox18 As System.Windows.Forms.DateTimePicker
    Friend WithEvents TextBox19 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents MyPanel1 As App.Controls.TrackingPanel
    Friend WithEvents MyPanel2 As App.Controls.TrackingPanel
    Friend WithEvents Button2 As System.Windows.Forms.Button
    ''' <summary>
    ''' Disposed only when Dispose is called with disposing True, that is from an explicit Dispose
    ''' and not from finalization, before the base form disposes itself.
    ''' </summary>
    Private _ownedResource As System.ComponentModel.IContainer
    ''' <summary>
    ''' The record being edited: LoadSettings copies it into the controls when the form loads,
    ''' SaveSettings writes the controls back into it on OK, and only after that is it handed to
    ''' Application2.AppState.EditedRecord.
    ''' </summary>
    Private _cachedObjectA As App.Models.TimingState

    Declare Function ReleaseCapture Lib "user32.dll" () As Boolean
    Declare Function SendMessage Lib "user32.dll" (ByVal hwnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    ''' <summary>
    ''' The record is stored and every handler is attached right after InitializeComponent, because
    ''' the controls and the worker exist only once that call has created them; an AddHandler on a
    ''' control that is still Nothing would throw. Nothing is read from the record until the Load
    ''' event runs ApplyFormLayout.
    ''' </summary>
    Public Sub New(ByVal record As App.Models.TimingState)
        MyBase.New()
        InitializeComponent()
        _cachedObjectA = record
        AddHandler Me.Load, AddressOf ApplyFormLayout
        AddHandler Me.FormClosing, AddressOf ConfirmClose
        AddHandler Button2.Click, AddressOf CancelButtonClick
        AddHandler MyPanel1.MouseDown, AddressOf HandleTitleBarMouseDown
        AddHandler Label6.MouseDown, AddressOf HandleTitleBarMouseDown
        AddHandler CutMenuItem.Click, AddressOf ShowNotice1
        AddHandler CopyMenuItem.Click, AddressOf ShowNotice2
        AddHandler PasteMenuItem.Click, AddressOf ShowNotice3
        AddHandler SelectAllMenuItem.Click, AddressOf ShowNotice4
        AddHandler DeleteMenuItem.Click, AddressOf ShowNotice5
        AddHandler TextBox6.KeyPress, AddressOf OnKeyPressFilter
        AddHandler TextBox7.KeyPress, AddressOf OnKeyPressValidate
        AddHandler Worker.RunWorkerCompleted, AddressOf OnLoadCompleted
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso _ownedResource IsNot Nothing Then _ownedResource.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Runs on a thread-pool thread once ApplyFormLayout starts the worker, so it touches no
    ''' controls and only stores its results in fields; OnLoadCompleted, attached in the
    ''' constructor, runs after it finishes.
    ''' </summary>
    Private Sub Worker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles Worker.DoWork
        ' items starts as Nothing and is stored as it stands after the call, so _cachedObjectB
        ' holds rows only if ReadRowValues fills the variable through its argument.
        Dim items As String() = Nothing
        _hasPendingChange = DataLayer.DataAccess16.ReadRowValues(items)
        _cachedObjectB = items
    End Sub

    ''' <summary>
    ''' Attached to both MyPanel1 and Label6, so a left-button press on either one starts moving the
    ''' whole form.
    ''' </summary>
    Private Sub HandleTitleBarMouseDown(ByVal s As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' A maximized window is never dragged.
        If e.Button = Windows.Forms.MouseButtons.Left And Me.WindowState <> FormWindowState.Maximized Then
            DragWindow()
        End If
    End Sub

    Private Sub DragWindow()
        ' Mouse capture is released before the message is sent, so this form no longer holds the
        ' mouse when the drag starts.
        ReleaseCapture()
        SendMessage(Me.Handle, 161, 2, 0)
    End Sub

    ''' <summary>
    ''' Any result other than OK, including closing from the window frame, is reported as No, so
    ''' callers only need to test for OK.
    ''' </summary>
    Private Sub ConfirmClose(ByVal o As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' These undo the two subscriptions made in ApplyFormLayout; without them the
        ' application-wide events would keep a reference to this form and keep calling its
        ' handlers after it has closed.
        RemoveHandler Application2.AppState.Events.ProgressChanged, AddressOf CloseForm
        RemoveHandler Application2.AppState.Events.StatusChanged, AddressOf CloseOnInput
        If Me.DialogResult <> Windows.Forms.DialogResult.OK Then
            Me.DialogResult = Windows.Forms.DialogResult.No
        End If
    End Sub

    ''' <summary>
    ''' Runs once, on Load. Each AddHandler here has a matching RemoveHandler in ConfirmClose, so
    ''' the form is subscribed to the shared events only while it is open. The record is copied into
    ''' the controls before the background read is started.
    ''' </summary>
    Private Sub ApplyFormLayout(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        AddHandler Application2.AppState.Events.ProgressChanged, AddressOf CloseForm
        ReservedHandlerOne()
        AddHandler Application2.AppState.Events.StatusChanged, AddressOf CloseOnInput
        ReservedHandlerTwo()
        LoadSettings(_cachedObjectA)
        Worker.WorkerReportsProgress = True
        Worker.WorkerSupportsCancellation = True
        If Not Worker.IsBusy Then
            ' RunWorkerAsync throws if the worker is already running, so it is only started when
            ' idle.
            Worker.RunWorkerAsync()
        End If
    End Sub

    Private Sub CloseForm(ByVal i As Integer)
        ReservedHandlerOne()
    End Sub

    Private Sub ReservedHandlerOne()
    End Sub

    Private Sub ReservedHandlerTwo()
    End Sub

    Private Sub CloseOnInput(ByVal s As String)
        ReservedHandlerTwo()
    End Sub

    ''' <summary>
    ''' The record is published and the dialog closed only after every field has been saved without
    ''' an exception.
    ''' </summary>
    Private Sub OkButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' If SaveSettings throws, its message is shown, the record is not handed to the application
        ' and the dialog stays open.
        Try
            SaveSettings()
        Catch ex As Exception
            ' The exception's message becomes the text of a modal error dialog; ShowDialog blocks
            ' until the user dismisses it, and the method then returns with the form still open
            ' and DialogResult unchanged.
            Dim errorMessage As New App.Dialogs.DraggableForm(ex.Message, CStr(GetResourceText2(3332)))
            errorMessage.ShowDialog()
            Return
        End Try
        ' Publishes the record that SaveSettings has just filled from the controls, so whatever
        ' reads EditedRecord sees the edited values.
        Application2.AppState.EditedRecord = _cachedObjectA
        ' The result is set before Close so that ConfirmClose keeps OK instead of turning it into
        ' No.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancel, PngButton1 through DiscardButtonClick, and closing from the window frame all end
    ''' with No, so callers cannot tell these routes apart.
    ''' </summary>
    Private Sub CancelButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = Windows.Forms.DialogResult.No
        Me.Close()
    End Sub

    Private Sub DiscardButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PngButton1.Click
        Me.DialogResult = Windows.Forms.DialogResult.No
        Me.Close()
    End Sub

    ''' <summary>
    ''' Mirror of SaveSettings: each record field goes to the same control that SaveSettings reads
    ''' it back from, so any change to one pairing must be made in both methods or edits land in the
    ''' wrong field.
    ''' </summary>
    Private Sub LoadSettings(ByVal rf As App.Models.TimingState)
        With rf
            ' DateTimePicker.Value throws ArgumentOutOfRangeException for a date outside MinDate
            ' to MaxDate, so a record with an unset Date in any of the three capture times fails
            ' here during Load.
            TextBox1.Value = .FirstCapturedAt
            TextBox2.Value = .SecondCapturedAt
            TextBox3.Text = .Caption
            TextBox4.Text = .Subtitle
            TextBox5.Text = .Header
            ' CStr and CDbl both use the current culture, so scores round-trip only while the
            ' culture is unchanged.
            TextBox6.Text = CStr(.ScoreOne)
            TextBox7.Text = CStr(.ScoreTwo)
            TextBox8.Text = .Prefix
            TextBox9.Text = .Suffix
            TextBox10.Text = .Placeholder
            TextBox11.Text = .Hint
            TextBox12.Text = .Notes
            TextBox13.Text = .Title
            TextBox14.Text = .Heading
            TextBox15.Text = .Description
            TextBox16.Text = .Comment
            TextBox17.Text = .ResourceValueA
            TextBox18.Value = .ThirdCapturedAt
            TextBox19.Text = .Summary
            TextBox20.Text = .Remark
        End With
    End Sub

    ''' <summary>
    ''' Reads every control back into the record; within this form it is the only place the record
    ''' changes, and it runs only from OkButtonClick.
    ''' </summary>
    Private Sub SaveSettings()
        ' CDbl throws on empty or non-numeric text, so both scores are converted before any field
        ' is written and a failed save leaves the record as it was.
        Dim scoreOne As Double = CDbl(TextBox6.Text)
        Dim scoreTwo As Double = CDbl(TextBox7.Text)
        ' DirectCast throws if the cached object is not a TimingState; it is never converted.
        With DirectCast(_cachedObjectA, App.Models.TimingState)
            .FirstCapturedAt = TextBox1.Value
            .SecondCapturedAt = TextBox2.Value
            .Caption = TextBox3.Text
            .Subtitle = TextBox4.Text
            .Header = TextBox5.Text
            .ScoreOne = scoreOne
            .ScoreTwo = scoreTwo
            .Prefix = TextBox8.Text
            .Suffix = TextBox9.Text
            .Placeholder = TextBox10.Text
            .Hint = TextBox11.Text
            .Notes = TextBox12.Text
            .Title = TextBox13.Text
            .Heading = TextBox14.Text
            .Description = TextBox15.Text
            .Comment = TextBox16.Text
            .ResourceValueA = TextBox17.Text
            .ThirdCapturedAt = TextBox18.Value
            .Summary = TextBox19.Text
            .Remark = TextBox20.Text
        End With
    End Sub

End Class

End Namespace
