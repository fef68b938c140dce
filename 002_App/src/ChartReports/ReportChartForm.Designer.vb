Namespace ChartReports
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportChartForm
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.UpdateTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Worker = New System.ComponentModel.BackgroundWorker()
        Me.MyPanel2 = New App.Controls.TrackingPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.MyPanel7 = New App.Controls.TrackingPanel()
        Me.Chart2 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.MyPanel8 = New App.Controls.TrackingPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.MyPanel5 = New App.Controls.TrackingPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.MyPanel16 = New App.Controls.TrackingPanel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.MyPanel15 = New App.Controls.TrackingPanel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.MyPanel14 = New App.Controls.TrackingPanel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.MyPanel13 = New App.Controls.TrackingPanel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.MyPanel6 = New App.Controls.TrackingPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.MyPanel3 = New App.Controls.TrackingPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.MyPanel12 = New App.Controls.TrackingPanel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.MyPanel10 = New App.Controls.TrackingPanel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.MyPanel9 = New App.Controls.TrackingPanel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.MyPanel4 = New App.Controls.TrackingPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MyPanel1 = New App.Controls.TrackingPanel()
        Me.PngButtonLableLong5 = New App.Imaging.ImageCard()
        Me.PngButtonLableLong3 = New App.Imaging.ImageCard()
        Me.PngButtonLableLong2 = New App.Imaging.ImageCard()
        Me.PngButtonLableLong1 = New App.Imaging.ImageCard()
        Me.MyPanel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.MyPanel7.SuspendLayout()
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MyPanel8.SuspendLayout()
        Me.MyPanel5.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.MyPanel16.SuspendLayout()
        Me.MyPanel15.SuspendLayout()
        Me.MyPanel14.SuspendLayout()
        Me.MyPanel13.SuspendLayout()
        Me.MyPanel6.SuspendLayout()
        Me.MyPanel3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.MyPanel12.SuspendLayout()
        Me.MyPanel10.SuspendLayout()
        Me.MyPanel9.SuspendLayout()
        Me.MyPanel4.SuspendLayout()
        Me.MyPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MyPanel2
        '
        Me.MyPanel2.Controls.Add(Me.TableLayoutPanel1)
        Me.MyPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyPanel2.Location = New System.Drawing.Point(120, 0)
        Me.MyPanel2.Name = "MyPanel2"
        Me.MyPanel2.Size = New System.Drawing.Size(783, 550)
        Me.MyPanel2.TabIndex = 2
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.MyPanel7, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.MyPanel5, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.MyPanel3, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 160.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 160.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(783, 550)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'MyPanel7
        '
        Me.MyPanel7.Controls.Add(Me.Chart2)
        Me.MyPanel7.Controls.Add(Me.MyPanel8)
        Me.MyPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyPanel7.Location = New System.Drawing.Point(3, 323)
        Me.MyPanel7.Name = "MyPanel7"
        Me.MyPanel7.Size = New System.Drawing.Size(777, 224)
        Me.MyPanel7.TabIndex = 2
        '
        'Chart2
        '
        ChartArea1.AxisX.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea1.AxisX.IsLabelAutoFit = False
        ChartArea1.AxisX.LabelAutoFitMaxFontSize = 7
        ChartArea1.AxisX.MajorGrid.LineColor = System.Drawing.Color.LightGray
        ChartArea1.AxisX.TitleFont = New System.Drawing.Font("微软雅黑", 7.0!)
        ChartArea1.AxisY.MajorGrid.LineColor = System.Drawing.Color.Gainsboro
        ChartArea1.Name = CStr(Localization3.ResourceLookup.GetString(36200))
        Me.Chart2.ChartAreas.Add(ChartArea1)
        Me.Chart2.Dock = System.Windows.Forms.DockStyle.Fill
        Legend1.Name = CStr(Localization3.ResourceLookup.GetString(36224))
        Me.Chart2.Legends.Add(Legend1)
        Me.Chart2.Location = New System.Drawing.Point(0, 29)
        Me.Chart2.Name = "Chart2"
        Series1.BorderWidth = 3
        Series1.ChartArea = CStr(Localization3.ResourceLookup.GetString(36200))
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series1.IsValueShownAsLabel = True
        Series1.Legend = CStr(Localization3.ResourceLookup.GetString(36224))
        Series1.Name = CStr(Localization3.ResourceLookup.GetString(12418))
        Series2.BorderWidth = 3
        Series2.ChartArea = CStr(Localization3.ResourceLookup.GetString(36200))
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series2.IsValueShownAsLabel = True
        Series2.Legend = CStr(Localization3.ResourceLookup.GetString(36224))
        Series2.Name = CStr(Localization3.ResourceLookup.GetString(24396))
        Series3.BorderWidth = 3
        Series3.ChartArea = CStr(Localization3.ResourceLookup.GetString(36200))
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series3.Legend = CStr(Localization3.ResourceLookup.GetString(36224))
        Series3.Name = CStr(Localization3.ResourceLookup.GetString(70686))
        Me.Chart2.Series.Add(Series1)
        Me.Chart2.Series.Add(Series2)
        Me.Chart2.Series.Add(Series3)
        Me.Chart2.Size = New System.Drawing.Size(777, 195)
        Me.Chart2.TabIndex = 75
        Me.Chart2.Text = "Chart2"
        '
        'MyPanel8
        '
        Me.MyPanel8.BackColor = System.Drawing.Color.FromArgb(112, 177, 112)
        Me.MyPanel8.Controls.Add(Me.Label3)
        Me.MyPanel8.Dock = System.Windows.Forms.DockStyle.Top
        Me.MyPanel8.Location = New System.Drawing.Point(0, 0)
        Me.MyPanel8.Name = "MyPanel8"
        Me.MyPanel8.Size = New System.Drawing.Size(777, 29)
        Me.MyPanel8.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(11, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(98, 14)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "今日3万件扫描"
        '
        'MyPanel5
        '
        Me.MyPanel5.Controls.Add(Me.TableLayoutPanel3)
        Me.MyPanel5.Controls.Add(Me.MyPanel6)
        Me.MyPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyPanel5.Location = New System.Drawing.Point(3, 163)
        Me.MyPanel5.Name = "MyPanel5"
        Me.MyPanel5.Size = New System.Drawing.Size(777, 154)
        Me.MyPanel5.TabIndex = 1
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 4
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.MyPanel16, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.MyPanel15, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.MyPanel14, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.MyPanel13, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 29)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(777, 125)
        Me.TableLayoutPanel3.TabIndex = 4
        '
        'MyPanel16
        '
        Me.MyPanel16.BackColor = System.Drawing.Color.FromArgb(240, 240, 240)
        Me.MyPanel16.Controls.Add(Me.Label11)
        Me.MyPanel16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyPanel16.Location = New System.Drawing.Point(391, 3)
        Me.MyPanel16.Name = "MyPanel16"
        Me.MyPanel16.Size = New System.Drawing.Size(188, 119)
        Me.MyPanel16.TabIndex = 4
        '
        'Label11
        '
        Me.Label11.AutoEllipsis = True
        Me.Label11.BackColor = System.Drawing.Color.White
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label11.Font = New System.Drawing.Font("微软雅黑", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label11.Location = New System.Drawing.Point(0, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(188, 119)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "入库平均用时"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MyPanel15
        '
        Me.MyPanel15.BackColor = System.Drawing.Color.FromArgb(240, 240, 240)
        Me.MyPanel15.Controls.Add(Me.Label10)
        Me.MyPanel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyPanel15.Location = New System.Drawing.Point(585, 3)
        Me.MyPanel15.Name = "MyPanel15"
        Me.MyPanel15.Size = New System.Drawing.Size(189, 119)
        Me.MyPanel15.TabIndex = 3
        '
        'Label10
        '
        Me.Label10.AutoEllipsis = True
        Me.Label10.BackColor = System.Drawing.Color.White
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.Font = New System.Drawing.Font("微软雅黑", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label10.Location = New System.Drawing.Point(0, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(189, 119)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "本周同期增长率"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MyPanel14
        '
        Me.MyPanel14.BackColor = System.Drawing.Color.FromArgb(240, 240, 240)
        Me.MyPanel14.Controls.Add(Me.Label9)
        Me.MyPanel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyPanel14.Location = New System.Drawing.Point(3, 3)
        Me.MyPanel14.Name = "MyPanel14"
        Me.MyPanel14.Size = New System.Drawing.Size(188, 119)
        Me.MyPanel14.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.AutoEllipsis = True
        Me.Label9.BackColor = System.Drawing.Color.White
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.Font = New System.Drawing.Font("微软雅黑", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label9.Location = New System.Drawing.Point(0, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(188, 119)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Label9"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MyPanel13
        '
        Me.MyPanel13.BackColor = System.Drawing.Color.FromArgb(240, 240, 240)
        Me.MyPanel13.Controls.Add(Me.Label8)
        Me.MyPanel13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyPanel13.Location = New System.Drawing.Point(197, 3)
        Me.MyPanel13.Name = "MyPanel13"
        Me.MyPanel13.Size = New System.Drawing.Size(188, 119)
        Me.MyPanel13.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.AutoEllipsis = True
        Me.Label8.BackColor = System.Drawing.Color.White
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Font = New System.Drawing.Font("微软雅黑", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.Location = New System.Drawing.Point(0, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(188, 119)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Label8"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MyPanel6
        '
        Me.MyPanel6.BackColor = System.Drawing.Color.FromArgb(112, 177, 112)
        Me.MyPanel6.Controls.Add(Me.Label2)
        Me.MyPanel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.MyPanel6.Location = New System.Drawing.Point(0, 0)
        Me.MyPanel6.Name = "MyPanel6"
        Me.MyPanel6.Size = New System.Drawing.Size(777, 29)
        Me.MyPanel6.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(11, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 14)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "今日入库情况"
        '
        'MyPanel3
        '
        Me.MyPanel3.Controls.Add(Me.TableLayoutPanel2)
        Me.MyPanel3.Controls.Add(Me.MyPanel4)
        Me.MyPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyPanel3.Location = New System.Drawing.Point(3, 3)
        Me.MyPanel3.Name = "MyPanel3"
        Me.MyPanel3.Size = New System.Drawing.Size(777, 154)
        Me.MyPanel3.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.MyPanel12, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.MyPanel10, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.MyPanel9, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 29)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(777, 125)
        Me.TableLayoutPanel2.TabIndex = 3
        '
        'MyPanel12
        '
        Me.MyPanel12.BackColor = System.Drawing.Color.FromArgb(240, 240, 240)
        Me.MyPanel12.Controls.Add(Me.Label6)
        Me.MyPanel12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyPanel12.Location = New System.Drawing.Point(519, 3)
        Me.MyPanel12.Name = "MyPanel12"
        Me.MyPanel12.Size = New System.Drawing.Size(255, 119)
        Me.MyPanel12.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoEllipsis = True
        Me.Label6.BackColor = System.Drawing.Color.White
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Font = New System.Drawing.Font("微软雅黑", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.Location = New System.Drawing.Point(0, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(255, 119)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Label6"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MyPanel10
        '
        Me.MyPanel10.BackColor = System.Drawing.Color.FromArgb(240, 240, 240)
        Me.MyPanel10.Controls.Add(Me.Label4)
        Me.MyPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyPanel10.Location = New System.Drawing.Point(261, 3)
        Me.MyPanel10.Name = "MyPanel10"
        Me.MyPanel10.Size = New System.Drawing.Size(252, 119)
        Me.MyPanel10.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoEllipsis = True
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Font = New System.Drawing.Font("微软雅黑", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(252, 119)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Label4"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MyPanel9
        '
        Me.MyPanel9.BackColor = System.Drawing.Color.FromArgb(240, 240, 240)
        Me.MyPanel9.Controls.Add(Me.Label5)
        Me.MyPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyPanel9.Location = New System.Drawing.Point(3, 3)
        Me.MyPanel9.Name = "MyPanel9"
        Me.MyPanel9.Size = New System.Drawing.Size(252, 119)
        Me.MyPanel9.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoEllipsis = True
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Font = New System.Drawing.Font("微软雅黑", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(252, 119)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Label5"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MyPanel4
        '
        Me.MyPanel4.BackColor = System.Drawing.Color.FromArgb(112, 177, 112)
        Me.MyPanel4.Controls.Add(Me.Label1)
        Me.MyPanel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.MyPanel4.Location = New System.Drawing.Point(0, 0)
        Me.MyPanel4.Name = "MyPanel4"
        Me.MyPanel4.Size = New System.Drawing.Size(777, 29)
        Me.MyPanel4.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(11, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "今日入库情况"
        '
        'MyPanel1
        '
        Me.MyPanel1.BackColor = System.Drawing.Color.FromArgb(250, 250, 250)
        Me.MyPanel1.Controls.Add(Me.PngButtonLableLong5)
        Me.MyPanel1.Controls.Add(Me.PngButtonLableLong3)
        Me.MyPanel1.Controls.Add(Me.PngButtonLableLong2)
        Me.MyPanel1.Controls.Add(Me.PngButtonLableLong1)
        Me.MyPanel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.MyPanel1.Location = New System.Drawing.Point(0, 0)
        Me.MyPanel1.Name = "MyPanel1"
        Me.MyPanel1.Size = New System.Drawing.Size(120, 550)
        Me.MyPanel1.TabIndex = 0
        '
        'PngButtonLableLong5
        '
        Me.PngButtonLableLong5.BackgroundImage = Localization2.LocalizedResources.ResourceBitmap05
        Me.PngButtonLableLong5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PngButtonLableLong5.SetIsSelected(False)
        Me.PngButtonLableLong5.SetHoverImage(Localization2.LocalizedResources.ResourceBitmap08)
        Me.PngButtonLableLong5.SetThirdImage(Localization2.LocalizedResources.ResourceBitmap07)
        Me.PngButtonLableLong5.SetCaption(CStr(Localization3.ResourceLookup.GetString(70940)))
        Me.PngButtonLableLong5.SetSecondaryImage(Localization2.LocalizedResources.ResourceBitmap06)
        Me.PngButtonLableLong5.SetOpacity(255)
        Me.PngButtonLableLong5.SetTextColor(System.Drawing.Color.Black)
        Me.PngButtonLableLong5.SetPrimaryImage(Localization2.LocalizedResources.ResourceBitmap05)
        Me.PngButtonLableLong5.SetPressedImage(Localization2.LocalizedResources.ResourceBitmap50)
        Me.PngButtonLableLong5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PngButtonLableLong5.Dock = System.Windows.Forms.DockStyle.Top
        Me.PngButtonLableLong5.Location = New System.Drawing.Point(0, 135)
        Me.PngButtonLableLong5.Name = "PngButtonLableLong5"
        Me.PngButtonLableLong5.Size = New System.Drawing.Size(120, 45)
        Me.PngButtonLableLong5.TabIndex = 4
        '
        'PngButtonLableLong3
        '
        Me.PngButtonLableLong3.BackgroundImage = Localization2.LocalizedResources.ResourceBitmap05
        Me.PngButtonLableLong3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PngButtonLableLong3.SetIsSelected(False)
        Me.PngButtonLableLong3.SetHoverImage(Localization2.LocalizedResources.ResourceBitmap08)
        Me.PngButtonLableLong3.SetThirdImage(Localization2.LocalizedResources.ResourceBitmap07)
        Me.PngButtonLableLong3.SetCaption(CStr(Localization3.ResourceLookup.GetString(11844)))
        Me.PngButtonLableLong3.SetSecondaryImage(Localization2.LocalizedResources.ResourceBitmap06)
        Me.PngButtonLableLong3.SetOpacity(255)
        Me.PngButtonLableLong3.SetTextColor(System.Drawing.Color.Black)
        Me.PngButtonLableLong3.SetPrimaryImage(Localization2.LocalizedResources.ResourceBitmap05)
        Me.PngButtonLableLong3.SetPressedImage(Localization2.LocalizedResources.ResourceBitmap50)
        Me.PngButtonLableLong3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PngButtonLableLong3.Dock = System.Windows.Forms.DockStyle.Top
        Me.PngButtonLableLong3.Location = New System.Drawing.Point(0, 90)
        Me.PngButtonLableLong3.Name = "PngButtonLableLong3"
        Me.PngButtonLableLong3.Size = New System.Drawing.Size(120, 45)
        Me.PngButtonLableLong3.TabIndex = 2
        '
        'PngButtonLableLong2
        '
        Me.PngButtonLableLong2.BackgroundImage = Localization2.LocalizedResources.ResourceBitmap05
        Me.PngButtonLableLong2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PngButtonLableLong2.SetIsSelected(False)
        Me.PngButtonLableLong2.SetHoverImage(Localization2.LocalizedResources.ResourceBitmap08)
        Me.PngButtonLableLong2.SetThirdImage(Localization2.LocalizedResources.ResourceBitmap07)
        Me.PngButtonLableLong2.SetCaption(CStr(Localization3.ResourceLookup.GetString(25642)))
        Me.PngButtonLableLong2.SetSecondaryImage(Localization2.LocalizedResources.ResourceBitmap06)
        Me.PngButtonLableLong2.SetOpacity(255)
        Me.PngButtonLableLong2.SetTextColor(System.Drawing.Color.Black)
        Me.PngButtonLableLong2.SetPrimaryImage(Localization2.LocalizedResources.ResourceBitmap05)
        Me.PngButtonLableLong2.SetPressedImage(Localization2.LocalizedResources.ResourceBitmap50)
        Me.PngButtonLableLong2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PngButtonLableLong2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PngButtonLableLong2.Location = New System.Drawing.Point(0, 45)
        Me.PngButtonLableLong2.Name = "PngButtonLableLong2"
        Me.PngButtonLableLong2.Size = New System.Drawing.Size(120, 45)
        Me.PngButtonLableLong2.TabIndex = 1
        '
        'PngButtonLableLong1
        '
        Me.PngButtonLableLong1.BackgroundImage = Localization2.LocalizedResources.ResourceBitmap05
        Me.PngButtonLableLong1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PngButtonLableLong1.SetIsSelected(False)
        Me.PngButtonLableLong1.SetHoverImage(Localization2.LocalizedResources.ResourceBitmap08)
        Me.PngButtonLableLong1.SetThirdImage(Localization2.LocalizedResources.ResourceBitmap07)
        Me.PngButtonLableLong1.SetCaption(CStr(Localization3.ResourceLookup.GetString(25722)))
        Me.PngButtonLableLong1.SetSecondaryImage(Localization2.LocalizedResources.ResourceBitmap06)
        Me.PngButtonLableLong1.SetOpacity(255)
        Me.PngButtonLableLong1.SetTextColor(System.Drawing.Color.Black)
        Me.PngButtonLableLong1.SetPrimaryImage(Localization2.LocalizedResources.ResourceBitmap05)
        Me.PngButtonLableLong1.SetPressedImage(Localization2.LocalizedResources.ResourceBitmap50)
        Me.PngButtonLableLong1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PngButtonLableLong1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PngButtonLableLong1.Location = New System.Drawing.Point(0, 0)
        Me.PngButtonLableLong1.Name = "PngButtonLableLong1"
        Me.PngButtonLableLong1.Size = New System.Drawing.Size(120, 45)
        Me.PngButtonLableLong1.TabIndex = 0
        '
        'ReportChartForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(252, 252, 252)
        Me.ClientSize = New System.Drawing.Size(903, 550)
        Me.Controls.Add(Me.MyPanel2)
        Me.Controls.Add(Me.MyPanel1)
        Me.Name = "ReportChartForm"
        Me.Text = "快递出入账易综合版"
        Me.MyPanel2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.MyPanel7.ResumeLayout(False)
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MyPanel8.ResumeLayout(False)
        Me.MyPanel8.PerformLayout()
        Me.MyPanel5.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.MyPanel16.ResumeLayout(False)
        Me.MyPanel15.ResumeLayout(False)
        Me.MyPanel14.ResumeLayout(False)
        Me.MyPanel13.ResumeLayout(False)
        Me.MyPanel6.ResumeLayout(False)
        Me.MyPanel6.PerformLayout()
        Me.MyPanel3.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.MyPanel12.ResumeLayout(False)
        Me.MyPanel10.ResumeLayout(False)
        Me.MyPanel9.ResumeLayout(False)
        Me.MyPanel4.ResumeLayout(False)
        Me.MyPanel4.PerformLayout()
        Me.MyPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents MyPanel1 As App.Controls.TrackingPanel
    Friend WithEvents PngButtonLableLong1 As App.Imaging.ImageCard
    Friend WithEvents PngButtonLableLong5 As App.Imaging.ImageCard
    Friend WithEvents PngButtonLableLong3 As App.Imaging.ImageCard
    Friend WithEvents PngButtonLableLong2 As App.Imaging.ImageCard
    Friend WithEvents MyPanel2 As App.Controls.TrackingPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents MyPanel7 As App.Controls.TrackingPanel
    Friend WithEvents MyPanel8 As App.Controls.TrackingPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents MyPanel5 As App.Controls.TrackingPanel
    Friend WithEvents MyPanel6 As App.Controls.TrackingPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents MyPanel3 As App.Controls.TrackingPanel
    Friend WithEvents MyPanel4 As App.Controls.TrackingPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents MyPanel16 As App.Controls.TrackingPanel
    Friend WithEvents MyPanel15 As App.Controls.TrackingPanel
    Friend WithEvents MyPanel14 As App.Controls.TrackingPanel
    Friend WithEvents MyPanel13 As App.Controls.TrackingPanel
    Friend WithEvents MyPanel12 As App.Controls.TrackingPanel
    Friend WithEvents MyPanel10 As App.Controls.TrackingPanel
    Friend WithEvents MyPanel9 As App.Controls.TrackingPanel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents UpdateTimer As System.Windows.Forms.Timer
    Friend WithEvents Worker As System.ComponentModel.BackgroundWorker
    Friend WithEvents Chart2 As System.Windows.Forms.DataVisualization.Charting.Chart
End Class
End Namespace
