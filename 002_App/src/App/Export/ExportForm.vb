' A dialog that exports one pricing scheme, named by the text given to its constructor, to an
' Excel file the user chooses. Button1 takes the save path and starts BackgroundWorker1, which
' reads the scheme's rows into the canxingcolumns field. RunWorkerCompleted then runs on the UI
' thread: it writes each row into Export_JI, pulls in the related sections that the row's fields
' name, and saves to openpath. Result, canxingcolumns, openpath and Export_JI are shared across
' these steps in that order. The dialog can also be dragged by its panel and label.
Imports AlreTor

Namespace App.Export
Class ExportForm

    ''' <summary>
    ''' ReleaseCapture and SendMessage are Win32 calls used only by BeginDragWindow to move the
    ''' window.
    ''' </summary>
    Declare Function ReleaseCapture Lib "user32.dll" Alias "ReleaseCapture" () As Boolean
    Declare Function SendMessage Lib "user32.dll" Alias "SendMessage" (ByVal hwnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    Private Sub myPanel1_MouseDown(sender As Object, e As MouseEventArgs) Handles myPanel1.MouseDown, Label6.MouseDown

        ' A drag starts only on a left-button press while the window is not maximized. `And` here
        ' always evaluates both sides.
        If e.Button = Windows.Forms.MouseButtons.Left And Me.WindowState <> FormWindowState.Maximized Then
            BeginDragWindow()
        End If
    End Sub
    Private Sub BeginDragWindow()
        ' Capture must be released first, so the capture the control took on MouseDown does not
        ' hold the message sent next.
        ReleaseCapture()
        SendMessage(Me.Handle, &HA1, 2, 0)
    End Sub

    ''' <summary>
    ''' Fangan is the scheme name; it is used as the key for reading, the label text and the default
    ''' file name.
    ''' </summary>
    Dim Fangan As String
    ''' <summary>
    ''' Result is set by the worker and again by each Import helper. RunWorkerCompleted checks it
    ''' only once, right after the worker ends.
    ''' </summary>
    Dim Result As Boolean

    Public Sub New(ByVal code As String)
        InitializeComponent()
        Fangan = code
    End Sub

    ''' <summary>
    ''' Delegates to the main constructor with an empty scheme name.
    ''' </summary>
    Public Sub New()
        Me.New("")
    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Try
            ' This runs on the worker thread. Any exception is turned into Result = False, so the
            ' completion handler shows the error label instead of failing.
            Result = Global.App.Database.DatabaseHelper.ReadSchemeRows(canxingcolumns, Fangan)
        Catch ex As Exception
            Result = False
        End Try
    End Sub
    Private Sub Export_JiJiaFangAn_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Removing the handlers stops the application-wide events from calling into, or keeping
        ' alive, a closed form.
        RemoveHandler Global.Application2.AppState.Events.ProgressChanged, AddressOf pic_ShowProgressBar
        RemoveHandler Global.Application2.AppState.Events.StatusChanged, AddressOf pic_CloseProgressBar
    End Sub
    Private Sub Export_JiJiaFangAn_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.WindowBorderStyle = FormBorderStyle.FixedSingle
        AddHandler Global.Application2.AppState.Events.ProgressChanged, AddressOf pic_ShowProgressBar
        ShowProgressBar()
        AddHandler Global.Application2.AppState.Events.StatusChanged, AddressOf pic_CloseProgressBar
        CloseProgressBar()
        ' Label2 shows the scheme being exported.
        Me.Label2.Text = Fangan
    End Sub
    Private Sub pic_ShowProgressBar(ByVal ds As Integer)
        ShowProgressBar()
    End Sub
    Private Sub ShowProgressBar()
    End Sub
    Private Sub CloseProgressBar()
    End Sub
    Private Sub pic_CloseProgressBar(ByVal msg As String)
        CloseProgressBar()
    End Sub
#Region "新建方案"
    Dim openpath As String
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Both close buttons end the dialog with DialogResult.No.
        Me.DialogResult = Windows.Forms.DialogResult.No
        Me.Close()
    End Sub
    Private Sub PngButton1_Click(sender As Object, e As EventArgs) Handles PngButton1.Click
        Me.DialogResult = Windows.Forms.DialogResult.No
        Me.Close()
    End Sub
#End Region
#Region "保存"
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        '另存为
        Dim Sfd As New SaveFileDialog
        Sfd.Title = "请选择你要以什么方式另存为计价方案的Excel文件"
        Sfd.FileName = Fangan & "-计价方案.xls"
        Sfd.Filter = "Excel文件|*.xls"
        Sfd.DefaultExt = "xls"
        Sfd.RestoreDirectory = True
        Dim da As Integer = Sfd.ShowDialog
        ' ShowDialog returns DialogResult, and 1 is OK. Cancel leaves the form idle and only
        ' disposes the dialog.
        If da = 1 Then
            openpath = Sfd.FileName
            ' The buttons are disabled so no second export can start. The failure path re-enables
            ' PngButton1 and Button2 only.
            Me.PngButton1.Enabled = False
            Me.Button2.Enabled = False
            Me.Button1.Enabled = False
            Me.Label3.Text = ""
            Me.BackgroundWorker1.WorkerReportsProgress = True
            Me.BackgroundWorker1.WorkerSupportsCancellation = True
            ' RunWorkerAsync throws if the worker is already busy, so the call is guarded.
            If Me.BackgroundWorker1.IsBusy <> True Then
                Me.BackgroundWorker1.RunWorkerAsync()
            End If

        End If
        Sfd.Dispose()

    End Sub
    ''' <summary>
    ''' One exporter exists per form. It is initialised with IntLoad only after a successful read.
    ''' </summary>
    Dim Export_JI As New Export_JiJiaFangAn
    ''' <summary>
    ''' The worker fills this field, and the completion handler iterates it.
    ''' </summary>
    Dim canxingcolumns() As cd.ExportItem

    ''' <summary>
    ''' This handler runs on the UI thread, so labels can be set directly. Because the loop is long
    ''' and runs there too, each pass calls DoEvents to keep the window repainting.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        If Result = False Then
            Me.Label3.Text = "错误：请不要操作程序本身的目录文件！"
            Me.PngButton1.Enabled = True
            Me.Button2.Enabled = True
            Exit Sub
        End If
        Export_JI.IntLoad()
        Export_JI.AddOneFangAnName(Fangan)
        Me.Label3.Text = "正在生成计件列，请耐心等待"
        ' Each row is written first, then its optional sections. A section is added only when its
        ' field is non-empty. For example, a row with Address "A" and an empty Price gets weight
        ' ranges but no script.
        For row = 0 To UBound(canxingcolumns) Step 1
            Application.DoEvents()
            Export_JI.AddOneJiJiaFangAn(canxingcolumns(row).Code, canxingcolumns(row).Name, canxingcolumns(row).Spec, canxingcolumns(row).Sender, canxingcolumns(row).Receiver, canxingcolumns(row).Address, canxingcolumns(row).Remark, canxingcolumns(row).Weight, canxingcolumns(row).Price)
            If canxingcolumns(row).Address <> "" Then
                ImportZhongLiangQuJian(canxingcolumns(row).Address)
            End If
            ' Both Sender and Receiver must be non-empty before the calculation columns are
            ' imported.
            If canxingcolumns(row).Sender <> "" And canxingcolumns(row).Receiver <> "" Then
                ImportJiSuanLie(canxingcolumns(row).Sender, canxingcolumns(row).Receiver)
            End If
            If canxingcolumns(row).Weight <> "" Then
                ImportYouHuiFangAn(canxingcolumns(row).Weight)
            End If
            If canxingcolumns(row).Price <> "" Then
                ImportJiaoBen(canxingcolumns(row).Price)
            End If
        Next row
        Export_JI.OutData(openpath)
        ' The form is hidden while the modal message shows, and it closes after that message is
        ' dismissed.
        Me.Hide()
        Dim msgform As New Global.App.Dialogs.DraggableForm("", "")
        msgform.ShowDialog()
        msgform.Dispose()
        Me.Close()
    End Sub
    Private Sub ImportZhongLiangQuJian(ByVal zhongliang As String)
        ' This local one-element array hides the field of the same name. The reader receives it
        ' and may replace it.
        Dim canxingcolumns(0) As Global.App.State.SessionState
        ' If the read returns False, the section is skipped silently. The shared Result is
        ' overwritten either way.
        Result = ce.ValueReader.ReadZhongLiangQuJian(canxingcolumns, zhongliang)
        If Result = False Then
            Exit Sub
        End If
        For row = 0 To UBound(canxingcolumns) Step 1
            Application.DoEvents()
            Me.Label3.Text = "正在写入重量区间数据，请耐心等待" & canxingcolumns(row).Label & "" & canxingcolumns(row).Title & "" & canxingcolumns(row).Source '提示区域的文字
            Export_JI.AddOneZhongLiangQuJian(canxingcolumns(row).Label, canxingcolumns(row).Ratio, canxingcolumns(row).Scale, canxingcolumns(row).Title, canxingcolumns(row).Source)
            ' Each weight-range row sends its Title and Source on to ImportJiSuanLie. Each range's
            ' nested column data is therefore written right after that range's own entry.
            ImportJiSuanLie(canxingcolumns(row).Title, canxingcolumns(row).Source)
        Next row
        Exit Sub

    End Sub
    Private Sub ImportJiSuanLie(ByVal leixing As String, ByVal shuju As String)
        ' leixing selects which reader to call and which AddOne method to use. Every branch
        ' follows the same read, check and loop pattern.
        Select Case leixing
            Case ""
                Dim canxingcolumns(0) As Global.App.Defaults.DefaultValues
                Result = ce.ValueReader.ReadPiaoShu(canxingcolumns, shuju)
                If Result = False Then
                    Exit Sub
                End If
                For row = 0 To UBound(canxingcolumns) Step 1
                    Application.DoEvents()
                    Me.Label3.Text = "正在写入票数区间数据，请耐心等待" & canxingcolumns(row).Caption & "" & canxingcolumns(row).Description '提示区域的文字
                    Export_JI.AddOnePiaoShu(canxingcolumns(row).Caption, canxingcolumns(row).Description, canxingcolumns(row).Scale)
                Next row
            Case ""
                Dim canxingcolumns(0) As Global.Calibration.Calibrator
                Result = ce.ValueReader.ReadShiZhong(canxingcolumns, shuju)
                If Result = False Then
                    Exit Sub
                End If
                For row = 0 To UBound(canxingcolumns) Step 1
                    Application.DoEvents()
                    Me.Label3.Text = "正在写入时效设置数据，请耐心等待" & canxingcolumns(row).Label & "" & canxingcolumns(row).Title '提示区域的文字
                    Export_JI.AddOneShiZhong(canxingcolumns(row).Label, canxingcolumns(row).Title, canxingcolumns(row).Scale, canxingcolumns(row).Ratio, canxingcolumns(row).Weight)
                Next row
            Case ""
                Dim canxingcolumns(0) As Global.Controls.InitState
                Result = ce.ValueReader.ReadXuZhong(canxingcolumns, shuju)
                If Result = False Then
                    Exit Sub
                End If
                For row = 0 To UBound(canxingcolumns) Step 1
                    Application.DoEvents()
                    Me.Label3.Text = "正在写入续重设置数据，请耐心等待" & canxingcolumns(row).Label & "" & canxingcolumns(row).Title '提示区域的文字
                    Export_JI.AddOneXuZhong(canxingcolumns(row).Label, canxingcolumns(row).Title, canxingcolumns(row).Scale, canxingcolumns(row).Ratio, canxingcolumns(row).Speed, canxingcolumns(row).Angle, canxingcolumns(row).Delay, canxingcolumns(row).Weight)
                Next row
            Case ""
                Dim canxingcolumns(0) As cq.DetailInfo
                Result = ce.ValueReader.ReadZiDingYi(canxingcolumns, shuju)
                If Result = False Then
                    Exit Sub
                End If
                For row = 0 To UBound(canxingcolumns) Step 1
                    Application.DoEvents()
                    Me.Label3.Text = "正在写入自定义列数据，请耐心等待" & canxingcolumns(row).Name & "" & canxingcolumns(row).Category '提示区域的文字
                    Export_JI.AddOneZiDingYi(canxingcolumns(row).Name, canxingcolumns(row).Category, canxingcolumns(row).MinValue, canxingcolumns(row).MaxValue, canxingcolumns(row).Rate, canxingcolumns(row).Condition, canxingcolumns(row).BaseFee, canxingcolumns(row).ExtraFee, canxingcolumns(row).ExtraUnit)
                Next row
        End Select

    End Sub
    Private Sub ImportYouHuiFangAn(ByVal youhui As String)
        ' Discount rows are read from the text in youhui, and each row is written with its label,
        ' ratio, offset, title, caption and weight.
        Dim canxingcolumns(0) As Global.Telemetry.SampleState
        Result = ce.ValueReader.ReadYouHuiFangAn(canxingcolumns, youhui)
        If Result = False Then
            Exit Sub
        End If
        For row = 0 To UBound(canxingcolumns) Step 1
            Application.DoEvents()
            Me.Label3.Text = "正在写入优惠方案数据，请耐心等待" & canxingcolumns(row).Label & "" & canxingcolumns(row).Title '提示区域的文字
            Export_JI.AddOneYouHuiFangAn(canxingcolumns(row).Label, canxingcolumns(row).Ratio, canxingcolumns(row).Offset, canxingcolumns(row).Title, canxingcolumns(row).Caption, canxingcolumns(row).Weight)
        Next row
        Exit Sub

    End Sub
    Private Sub ImportJiaoBen(ByVal jiaoben As String)
        ' The script is stored with its name and its body, which is looked up from the loaded
        ' application scripts.
        Export_JI.AddOneJiaoBen(jiaoben, GetScriptText(jiaoben))
    End Sub
#End Region

    ''' <summary>
    ''' Searches AppState.Scripts in order and returns the first content whose Name matches exactly.
    ''' If no name matches, it returns the initial empty text.
    ''' </summary>
    Private Shared Function GetScriptText(ByVal name As String) As String
        Dim str As String = ""
        For id = 0 To Global.Application2.AppState.Scripts.Length - 1 Step 1
            If Global.Application2.AppState.Scripts(id).Name = name Then
                str = Global.Application2.AppState.Scripts(id).Content
                Exit For
            End If
        Next id
        Return str
    End Function
End Class

End Namespace
