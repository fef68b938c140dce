' A borderless import dialog. After the form loads, a one-shot timer loads the source at the saved
' path and reports success or failure in a label, enabling the import controls only on success.
' The import button walks every record by 1-based index and updates or inserts a database row for
' each, then closes with OK. Dragging the panel or label moves the window. A helper writes or
' appends text to a file and returns a status message.
Imports System.IO
Namespace ZallanorUi
Partial Class MainForm
    '移动窗体实现
    Public Declare Function ReleaseCapture Lib "user32.dll" Alias "ReleaseCapture" () As Boolean
    Public Declare Function SendMessage Lib "user32.dll" Alias "SendMessage" (ByVal p0 As IntPtr, ByVal p1 As Integer, ByVal p2 As Integer, ByVal p3 As Integer) As Integer

    Public Sub New()
        InitializeComponent()
        AddHandler Button1.Click, AddressOf Button1_Click
    End Sub

    Private Sub myMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles myPanel1.MouseDown, Label6.MouseDown
        ' Dragging starts only for the left button, and never while maximized, since a maximized
        ' window cannot be moved.
        Dim b As Boolean = e.Button() = Windows.Forms.MouseButtons.Left And Me.WindowState <> FormWindowState.Maximized
        If b Then
            StartWindowDrag()
        End If

    End Sub
    Private Sub StartWindowDrag()
        ' Mouse capture is released first so that the system can take over. Message &HA1 with 2
        ' simulates a left press on the title bar, so Windows runs its own window move.
        ReleaseCapture()
        SendMessage(Me.Handle, &HA1, 2, 0)
    End Sub
    Public Sub New(ByVal path As String)
        ' Chaining to New() runs InitializeComponent and the Button1 wiring. The path and source
        ' object are set only here, and the tick handler and import button rely on them.
        Me.New()
        lhstrSavePath = path
        objFangAnName = New AlreTor.Import_JiFeiFangAn()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim item As New cd.ExportItem()
        ' Indices run from 1 to the record count. A count of zero skips the loop but still closes
        ' with OK.
        For i As Long = 1 To objFangAnName.GetZongTiaoShu_jifeifangan()
            objFangAnName.GetOneData_JiFeiFangAn(item.Code, item.Name, item.Spec, item.Sender, item.Receiver, item.Address, item.Remark, item.Weight, item.Price, i)
            ' Rows are matched on code, name and spec: a match is updated, anything else is
            ' inserted.
            If Global.App.Database.DatabaseHelper.SchemeRowExists(item.Code, item.Name, item.Spec) Then
                Global.App.Database.DatabaseHelper.UpdateSchemeRowByKeys(item)
            Else
                Global.App.Database.DatabaseHelper.InsertSchemeRow(item)
            End If
        Next
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        RefreshTimer.Enabled = True
        RefreshTimer.Interval = 100

    End Sub
    Private lhstrSavePath As String
    Private objFangAnName As AlreTor.Import_JiFeiFangAn
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles RefreshTimer.Tick
        ' The timer is disabled first, so loading runs once, about 100 ms after the form loads.
        RefreshTimer.Enabled = False
        objFangAnName.IntLoad()
        Dim b As Boolean = objFangAnName.InPutData(lhstrSavePath)

        If b Then
            Me.Label2.Text = CStr(Localization3.ResourceLookup.GetString(50420)) & CStr(objFangAnName.GetJiFeiFangAnName())
            Me.Button1.Enabled = True
            Me.Button2.Enabled = True
            Me.CheckBox1.Enabled = True
        Else
            Me.Label2.Text = CStr(Localization3.ResourceLookup.GetString(50438))
            Me.Button2.Enabled = True
        End If

    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Me.Close()

    End Sub
    Private Sub PngButton1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PngButton1.MouseClick
        Me.Close()
    End Sub
    Public Function WriteTextFile(ByVal iFilePath As String, ByVal iMode As Integer, ByVal datavalue As String) As Object
        '''''''''''''''''''''''' 
        'iMode=1追加文件 
        'iMode=2覆盖原文件 
        '''''''''''''''''''''''' 
        Dim Pmode As FileMode, sSavePath As Object, MyFs As FileStream
        Dim MyStrmWriter As StreamWriter
        ' An empty path returns the failure text without touching the disk.
        If iFilePath = "" Then
            sSavePath = "写入CSV文件失败！"
            Return sSavePath
        End If
        ' Mode 1 appends. Mode 2 and any other value overwrite the file.
        Select Case iMode
            Case 1
                Pmode = FileMode.Append
            Case 2
                Pmode = FileMode.Create
            Case Else
                Pmode = FileMode.Create
        End Select
        Try
            MyFs = New FileStream(iFilePath, Pmode)
            MyStrmWriter = New StreamWriter(MyFs, System.Text.Encoding.Default)
            MyStrmWriter.WriteLine(datavalue)
            MyStrmWriter.Close()
            MyFs.Close()
            sSavePath = Localization3.ResourceLookup.GetString(49798)
        Catch ex As Exception
            sSavePath = "写入CSV文件失败！"

        End Try
        Return sSavePath
    End Function
End Class
End Namespace
