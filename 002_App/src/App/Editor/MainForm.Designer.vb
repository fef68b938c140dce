Namespace App.Editor
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._pendingResource = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Splitter10 = New System.Windows.Forms.Splitter()
        Me.PngButtonLong8 = New Global.App.Imaging.ImageCard()
        Me.Splitter9 = New System.Windows.Forms.Splitter()
        Me.PngButtonLong7 = New Global.App.Imaging.ImageCard()
        Me.Splitter8 = New System.Windows.Forms.Splitter()
        Me.PngButtonLong6 = New Global.App.Imaging.ImageCard()
        Me.Splitter7 = New System.Windows.Forms.Splitter()
        Me.PngButtonLong5 = New Global.App.Imaging.ImageCard()
        Me.Splitter6 = New System.Windows.Forms.Splitter()
        Me.PngButtonLong4 = New Global.App.Imaging.ImageCard()
        Me.Splitter5 = New System.Windows.Forms.Splitter()
        Me.PngButtonLong3 = New Global.App.Imaging.ImageCard()
        Me.Splitter4 = New System.Windows.Forms.Splitter()
        Me.PngButtonLong2 = New Global.App.Imaging.ImageCard()
        Me.Splitter3 = New System.Windows.Forms.Splitter()
        Me.PngButtonLong1 = New Global.App.Imaging.ImageCard()
        Me.MyPanel3 = New Global.App.Controls.TrackingPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PropertyGrid1 = New System.Windows.Forms.PropertyGrid()
        Me.Panel4 = New Global.App.Controls.TrackingPanel()
        Me.MyPanel4 = New Global.App.Controls.TrackingPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me._pendingResource)
        Me.MyPanel2 = New Global.App.Controls.TrackingPanel()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MyPanel1 = New Global.App.Controls.TrackingPanel()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.BtnNew = New System.Windows.Forms.ToolStripButton()
        Me.BtnOpen = New System.Windows.Forms.ToolStripButton()
        Me.BtnSave = New System.Windows.Forms.ToolStripButton()
        Me.BtnSaveAs = New System.Windows.Forms.ToolStripButton()
        Me.Panel1.SuspendLayout()
        Me.MyPanel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.MyPanel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.MyPanel2.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.MyPanel1.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(6, 8)
        Me.Label3.Name = FetchResource(8058)
        Me.Label3.Size = New System.Drawing.Size(47, 12)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = FetchResource(61048)
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.FromArgb(252, 252, 252)
        Me.Splitter1.Enabled = False
        Me.Splitter1.Location = New System.Drawing.Point(194, 0)
        Me.Splitter1.Name = FetchResource(25890)
        Me.Splitter1.Size = New System.Drawing.Size(3, 594)
        Me.Splitter1.TabIndex = 19
        Me.Splitter1.TabStop = False
        '
        'Splitter2
        '
        Me.Splitter2.BackColor = System.Drawing.Color.FromArgb(252, 252, 252)
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Splitter2.Enabled = False
        Me.Splitter2.Location = New System.Drawing.Point(835, 0)
        Me.Splitter2.Name = FetchResource(25988)
        Me.Splitter2.Size = New System.Drawing.Size(3, 594)
        Me.Splitter2.TabIndex = 20
        Me.Splitter2.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Splitter10)
        Me.Panel1.Controls.Add(Me.PngButtonLong8)
        Me.Panel1.Controls.Add(Me.Splitter9)
        Me.Panel1.Controls.Add(Me.PngButtonLong7)
        Me.Panel1.Controls.Add(Me.Splitter8)
        Me.Panel1.Controls.Add(Me.PngButtonLong6)
        Me.Panel1.Controls.Add(Me.Splitter7)
        Me.Panel1.Controls.Add(Me.PngButtonLong5)
        Me.Panel1.Controls.Add(Me.Splitter6)
        Me.Panel1.Controls.Add(Me.PngButtonLong4)
        Me.Panel1.Controls.Add(Me.Splitter5)
        Me.Panel1.Controls.Add(Me.PngButtonLong3)
        Me.Panel1.Controls.Add(Me.Splitter4)
        Me.Panel1.Controls.Add(Me.PngButtonLong2)
        Me.Panel1.Controls.Add(Me.Splitter3)
        Me.Panel1.Controls.Add(Me.PngButtonLong1)
        Me.Panel1.Controls.Add(Me.MyPanel3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = FetchResource(8256)
        Me.Panel1.Size = New System.Drawing.Size(194, 594)
        Me.Panel1.TabIndex = 17
        '
        'Label5
        '
        Me.Label5.AutoEllipsis = True
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(230, 230, 230)
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label5.Location = New System.Drawing.Point(0, 362)
        Me.Label5.Name = FetchResource(8004)
        Me.Label5.Size = New System.Drawing.Size(194, 32)
        Me.Label5.TabIndex = 159
        Me.Label5.Text = FetchResource(61062)
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip.SetToolTip(Me.Label5, resources.GetString(FetchResource(61078)))
        '
        'Splitter10
        '
        Me.Splitter10.BackColor = System.Drawing.Color.FromArgb(252, 252, 252)
        Me.Splitter10.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter10.Enabled = False
        Me.Splitter10.Location = New System.Drawing.Point(0, 351)
        Me.Splitter10.Name = FetchResource(61110)
        Me.Splitter10.Size = New System.Drawing.Size(194, 11)
        Me.Splitter10.TabIndex = 157
        Me.Splitter10.TabStop = False
        '
        'PngButtonLong8
        '
        Me.PngButtonLong8.BackgroundImage = LoadImageCatalog()
        Me.PngButtonLong8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        SetCanvasActive(Me.PngButtonLong8, False)
        SetCanvasImage(Me.PngButtonLong8, GetHostService())
        SetOverlayImage(Me.PngButtonLong8, GetPreviewService())
        SetCanvasTitle(Me.PngButtonLong8, FetchResource(61134))
        SetThumbnailImage(Me.PngButtonLong8, GetDefaultService())
        SetCanvasZoom(Me.PngButtonLong8, 255)
        SetCanvasColor(Me.PngButtonLong8, System.Drawing.Color.Black)
        SetBackgroundImage2(Me.PngButtonLong8, LoadImageCatalog())
        SetSelectionImage(Me.PngButtonLong8, Nothing)
        Me.PngButtonLong8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PngButtonLong8.Dock = System.Windows.Forms.DockStyle.Top
        Me.PngButtonLong8.Location = New System.Drawing.Point(0, 314)
        Me.PngButtonLong8.Name = FetchResource(61146)
        Me.PngButtonLong8.Size = New System.Drawing.Size(194, 37)
        Me.PngButtonLong8.TabIndex = 156
        '
        'Splitter9
        '
        Me.Splitter9.BackColor = System.Drawing.Color.FromArgb(252, 252, 252)
        Me.Splitter9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter9.Enabled = False
        Me.Splitter9.Location = New System.Drawing.Point(0, 311)
        Me.Splitter9.Name = FetchResource(61188)
        Me.Splitter9.Size = New System.Drawing.Size(194, 3)
        Me.Splitter9.TabIndex = 155
        Me.Splitter9.TabStop = False
        '
        'PngButtonLong7
        '
        Me.PngButtonLong7.BackgroundImage = LoadImageCatalog()
        Me.PngButtonLong7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        SetCanvasActive(Me.PngButtonLong7, False)
        SetCanvasImage(Me.PngButtonLong7, GetHostService())
        SetOverlayImage(Me.PngButtonLong7, GetPreviewService())
        SetCanvasTitle(Me.PngButtonLong7, FetchResource(61210))
        SetThumbnailImage(Me.PngButtonLong7, GetDefaultService())
        SetCanvasZoom(Me.PngButtonLong7, 255)
        SetCanvasColor(Me.PngButtonLong7, System.Drawing.Color.Black)
        SetBackgroundImage2(Me.PngButtonLong7, LoadImageCatalog())
        SetSelectionImage(Me.PngButtonLong7, Nothing)
        Me.PngButtonLong7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PngButtonLong7.Dock = System.Windows.Forms.DockStyle.Top
        Me.PngButtonLong7.Enabled = False
        Me.PngButtonLong7.Location = New System.Drawing.Point(0, 274)
        Me.PngButtonLong7.Name = FetchResource(61226)
        Me.PngButtonLong7.Size = New System.Drawing.Size(194, 37)
        Me.PngButtonLong7.TabIndex = 154
        '
        'Splitter8
        '
        Me.Splitter8.BackColor = System.Drawing.Color.FromArgb(252, 252, 252)
        Me.Splitter8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter8.Enabled = False
        Me.Splitter8.Location = New System.Drawing.Point(0, 271)
        Me.Splitter8.Name = FetchResource(61268)
        Me.Splitter8.Size = New System.Drawing.Size(194, 3)
        Me.Splitter8.TabIndex = 153
        Me.Splitter8.TabStop = False
        '
        'PngButtonLong6
        '
        Me.PngButtonLong6.BackgroundImage = LoadImageCatalog()
        Me.PngButtonLong6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        SetCanvasActive(Me.PngButtonLong6, False)
        SetCanvasImage(Me.PngButtonLong6, GetHostService())
        SetOverlayImage(Me.PngButtonLong6, GetPreviewService())
        SetCanvasTitle(Me.PngButtonLong6, FetchResource(61290))
        SetThumbnailImage(Me.PngButtonLong6, GetDefaultService())
        SetCanvasZoom(Me.PngButtonLong6, 255)
        SetCanvasColor(Me.PngButtonLong6, System.Drawing.Color.Black)
        SetBackgroundImage2(Me.PngButtonLong6, LoadImageCatalog())
        SetSelectionImage(Me.PngButtonLong6, Nothing)
        Me.PngButtonLong6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PngButtonLong6.Dock = System.Windows.Forms.DockStyle.Top
        Me.PngButtonLong6.Location = New System.Drawing.Point(0, 234)
        Me.PngButtonLong6.Name = FetchResource(61306)
        Me.PngButtonLong6.Size = New System.Drawing.Size(194, 37)
        Me.PngButtonLong6.TabIndex = 152
        '
        'Splitter7
        '
        Me.Splitter7.BackColor = System.Drawing.Color.FromArgb(252, 252, 252)
        Me.Splitter7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter7.Enabled = False
        Me.Splitter7.Location = New System.Drawing.Point(0, 231)
        Me.Splitter7.Name = FetchResource(61348)
        Me.Splitter7.Size = New System.Drawing.Size(194, 3)
        Me.Splitter7.TabIndex = 151
        Me.Splitter7.TabStop = False
        '
        'PngButtonLong5
        '
        Me.PngButtonLong5.BackgroundImage = LoadImageCatalog()
        Me.PngButtonLong5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        SetCanvasActive(Me.PngButtonLong5, False)
        SetCanvasImage(Me.PngButtonLong5, GetHostService())
        SetOverlayImage(Me.PngButtonLong5, GetPreviewService())
        SetCanvasTitle(Me.PngButtonLong5, FetchResource(61370))
        SetThumbnailImage(Me.PngButtonLong5, GetDefaultService())
        SetCanvasZoom(Me.PngButtonLong5, 255)
        SetCanvasColor(Me.PngButtonLong5, System.Drawing.Color.Black)
        SetBackgroundImage2(Me.PngButtonLong5, LoadImageCatalog())
        SetSelectionImage(Me.PngButtonLong5, Nothing)
        Me.PngButtonLong5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PngButtonLong5.Dock = System.Windows.Forms.DockStyle.Top
        Me.PngButtonLong5.Location = New System.Drawing.Point(0, 194)
        Me.PngButtonLong5.Name = FetchResource(61386)
        Me.PngButtonLong5.Size = New System.Drawing.Size(194, 37)
        Me.PngButtonLong5.TabIndex = 150
        '
        'Splitter6
        '
        Me.Splitter6.BackColor = System.Drawing.Color.FromArgb(252, 252, 252)
        Me.Splitter6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter6.Enabled = False
        Me.Splitter6.Location = New System.Drawing.Point(0, 191)
        Me.Splitter6.Name = FetchResource(61428)
        Me.Splitter6.Size = New System.Drawing.Size(194, 3)
        Me.Splitter6.TabIndex = 149
        Me.Splitter6.TabStop = False
        '
        'PngButtonLong4
        '
        Me.PngButtonLong4.BackgroundImage = LoadImageCatalog()
        Me.PngButtonLong4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        SetCanvasActive(Me.PngButtonLong4, False)
        SetCanvasImage(Me.PngButtonLong4, GetHostService())
        SetOverlayImage(Me.PngButtonLong4, GetPreviewService())
        SetCanvasTitle(Me.PngButtonLong4, FetchResource(61450))
        SetThumbnailImage(Me.PngButtonLong4, GetDefaultService())
        SetCanvasZoom(Me.PngButtonLong4, 255)
        SetCanvasColor(Me.PngButtonLong4, System.Drawing.Color.Black)
        SetBackgroundImage2(Me.PngButtonLong4, LoadImageCatalog())
        SetSelectionImage(Me.PngButtonLong4, Nothing)
        Me.PngButtonLong4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PngButtonLong4.Dock = System.Windows.Forms.DockStyle.Top
        Me.PngButtonLong4.Location = New System.Drawing.Point(0, 154)
        Me.PngButtonLong4.Name = FetchResource(61466)
        Me.PngButtonLong4.Size = New System.Drawing.Size(194, 37)
        Me.PngButtonLong4.TabIndex = 148
        '
        'Splitter5
        '
        Me.Splitter5.BackColor = System.Drawing.Color.FromArgb(252, 252, 252)
        Me.Splitter5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter5.Enabled = False
        Me.Splitter5.Location = New System.Drawing.Point(0, 143)
        Me.Splitter5.Name = FetchResource(61508)
        Me.Splitter5.Size = New System.Drawing.Size(194, 11)
        Me.Splitter5.TabIndex = 147
        Me.Splitter5.TabStop = False
        '
        'PngButtonLong3
        '
        Me.PngButtonLong3.BackgroundImage = LoadImageCatalog()
        Me.PngButtonLong3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        SetCanvasActive(Me.PngButtonLong3, False)
        SetCanvasImage(Me.PngButtonLong3, GetHostService())
        SetOverlayImage(Me.PngButtonLong3, GetPreviewService())
        SetCanvasTitle(Me.PngButtonLong3, FetchResource(61530))
        SetThumbnailImage(Me.PngButtonLong3, GetDefaultService())
        SetCanvasZoom(Me.PngButtonLong3, 255)
        SetCanvasColor(Me.PngButtonLong3, System.Drawing.Color.Black)
        SetBackgroundImage2(Me.PngButtonLong3, LoadImageCatalog())
        SetSelectionImage(Me.PngButtonLong3, Nothing)
        Me.PngButtonLong3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PngButtonLong3.Dock = System.Windows.Forms.DockStyle.Top
        Me.PngButtonLong3.Location = New System.Drawing.Point(0, 106)
        Me.PngButtonLong3.Name = FetchResource(61542)
        Me.PngButtonLong3.Size = New System.Drawing.Size(194, 37)
        Me.PngButtonLong3.TabIndex = 146
        '
        'Splitter4
        '
        Me.Splitter4.BackColor = System.Drawing.Color.FromArgb(252, 252, 252)
        Me.Splitter4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter4.Enabled = False
        Me.Splitter4.Location = New System.Drawing.Point(0, 103)
        Me.Splitter4.Name = FetchResource(61584)
        Me.Splitter4.Size = New System.Drawing.Size(194, 3)
        Me.Splitter4.TabIndex = 145
        Me.Splitter4.TabStop = False
        '
        'PngButtonLong2
        '
        Me.PngButtonLong2.BackgroundImage = LoadImageCatalog()
        Me.PngButtonLong2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        SetCanvasActive(Me.PngButtonLong2, False)
        SetCanvasImage(Me.PngButtonLong2, GetHostService())
        SetOverlayImage(Me.PngButtonLong2, GetPreviewService())
        SetCanvasTitle(Me.PngButtonLong2, FetchResource(61606))
        SetThumbnailImage(Me.PngButtonLong2, GetDefaultService())
        SetCanvasZoom(Me.PngButtonLong2, 255)
        SetCanvasColor(Me.PngButtonLong2, System.Drawing.Color.Black)
        SetBackgroundImage2(Me.PngButtonLong2, LoadImageCatalog())
        SetSelectionImage(Me.PngButtonLong2, Nothing)
        Me.PngButtonLong2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PngButtonLong2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PngButtonLong2.Location = New System.Drawing.Point(0, 66)
        Me.PngButtonLong2.Name = FetchResource(61616)
        Me.PngButtonLong2.Size = New System.Drawing.Size(194, 37)
        Me.PngButtonLong2.TabIndex = 144
        '
        'Splitter3
        '
        Me.Splitter3.BackColor = System.Drawing.Color.FromArgb(252, 252, 252)
        Me.Splitter3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter3.Enabled = False
        Me.Splitter3.Location = New System.Drawing.Point(0, 63)
        Me.Splitter3.Name = FetchResource(61658)
        Me.Splitter3.Size = New System.Drawing.Size(194, 3)
        Me.Splitter3.TabIndex = 143
        Me.Splitter3.TabStop = False
        '
        'PngButtonLong1
        '
        Me.PngButtonLong1.BackgroundImage = LoadImageCatalog()
        Me.PngButtonLong1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        SetCanvasActive(Me.PngButtonLong1, False)
        SetCanvasImage(Me.PngButtonLong1, GetHostService())
        SetOverlayImage(Me.PngButtonLong1, GetPreviewService())
        SetCanvasTitle(Me.PngButtonLong1, FetchResource(61680))
        SetThumbnailImage(Me.PngButtonLong1, GetDefaultService())
        SetCanvasZoom(Me.PngButtonLong1, 255)
        SetCanvasColor(Me.PngButtonLong1, System.Drawing.Color.Black)
        SetBackgroundImage2(Me.PngButtonLong1, LoadImageCatalog())
        SetSelectionImage(Me.PngButtonLong1, Nothing)
        Me.PngButtonLong1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PngButtonLong1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PngButtonLong1.Location = New System.Drawing.Point(0, 26)
        Me.PngButtonLong1.Name = FetchResource(61688)
        Me.PngButtonLong1.Size = New System.Drawing.Size(194, 37)
        Me.PngButtonLong1.TabIndex = 142
        '
        'MyPanel3
        '
        Me.MyPanel3.BackColor = System.Drawing.Color.FromArgb(112, 177, 112)
        Me.MyPanel3.Controls.Add(Me.Label1)
        Me.MyPanel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.MyPanel3.Location = New System.Drawing.Point(0, 0)
        Me.MyPanel3.Name = FetchResource(5320)
        Me.MyPanel3.Size = New System.Drawing.Size(194, 26)
        Me.MyPanel3.TabIndex = 141
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font(CStr(FetchResource(5214)), 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(65, 6)
        Me.Label1.Name = FetchResource(5440)
        Me.Label1.Size = New System.Drawing.Size(52, 14)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = FetchResource(61730)
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.PropertyGrid1)
        Me.Panel2.Controls.Add(Me.MyPanel4)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel2.Location = New System.Drawing.Point(838, 0)
        Me.Panel2.Name = FetchResource(16308)
        Me.Panel2.Size = New System.Drawing.Size(200, 594)
        Me.Panel2.TabIndex = 18
        '
        'PropertyGrid1
        '
        Me.PropertyGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PropertyGrid1.Location = New System.Drawing.Point(0, 26)
        Me.PropertyGrid1.Name = FetchResource(61740)
        Me.PropertyGrid1.SelectedObject = Me.Panel4
        Me.PropertyGrid1.Size = New System.Drawing.Size(200, 568)
        Me.PropertyGrid1.TabIndex = 143
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.White
        Me.Panel4.Location = New System.Drawing.Point(116, 3)
        Me.Panel4.Name = FetchResource(14884)
        Me.Panel4.Size = New System.Drawing.Size(427, 477)
        Me.Panel4.TabIndex = 17
        '
        'MyPanel4
        '
        Me.MyPanel4.BackColor = System.Drawing.Color.FromArgb(112, 177, 112)
        Me.MyPanel4.Controls.Add(Me.Label2)
        Me.MyPanel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.MyPanel4.Location = New System.Drawing.Point(0, 0)
        Me.MyPanel4.Name = FetchResource(5392)
        Me.MyPanel4.Size = New System.Drawing.Size(200, 26)
        Me.MyPanel4.TabIndex = 142
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font(CStr(FetchResource(5214)), 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(66, 6)
        Me.Label2.Name = FetchResource(5364)
        Me.Label2.Size = New System.Drawing.Size(67, 14)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = FetchResource(61770)
        '
        'Panel3
        '
        Me.Panel3.AutoScroll = True
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(197, 26)
        Me.Panel3.Name = FetchResource(12608)
        Me.Panel3.Size = New System.Drawing.Size(638, 543)
        Me.Panel3.TabIndex = 24
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(137, 513)
        Me.Label4.Name = FetchResource(8042)
        Me.Label4.Size = New System.Drawing.Size(0, 12)
        Me.Label4.TabIndex = 16
        '
        'ToolTip
        '
        Me.ToolTip.AutoPopDelay = 50000
        Me.ToolTip.InitialDelay = 500
        Me.ToolTip.ReshowDelay = 100
        '
        'MyPanel2
        '
        Me.MyPanel2.BackColor = System.Drawing.Color.FromArgb(249, 252, 252)
        Me.MyPanel2.Controls.Add(Me.StatusStrip1)
        Me.MyPanel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.MyPanel2.Location = New System.Drawing.Point(197, 569)
        Me.MyPanel2.Name = FetchResource(5194)
        Me.MyPanel2.Size = New System.Drawing.Size(638, 25)
        Me.MyPanel2.TabIndex = 23
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.FromArgb(249, 252, 252)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 3)
        Me.StatusStrip1.Name = FetchResource(15208)
        Me.StatusStrip1.Size = New System.Drawing.Size(638, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 75
        Me.StatusStrip1.Text = FetchResource(15208)
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = FetchResource(15236)
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        '
        'MyPanel1
        '
        Me.MyPanel1.BackColor = System.Drawing.Color.FromArgb(112, 177, 112)
        Me.MyPanel1.Controls.Add(Me.ToolStrip)
        Me.MyPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MyPanel1.Location = New System.Drawing.Point(197, 0)
        Me.MyPanel1.Name = FetchResource(5248)
        Me.MyPanel1.Size = New System.Drawing.Size(638, 26)
        Me.MyPanel1.TabIndex = 22
        '
        'ToolStrip
        '
        Me.ToolStrip.BackColor = System.Drawing.Color.FromArgb(249, 252, 252)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BtnNew, Me.BtnOpen, Me.BtnSave, Me.BtnSaveAs})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = FetchResource(48728)
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip.ShowItemToolTips = False
        Me.ToolStrip.Size = New System.Drawing.Size(638, 25)
        Me.ToolStrip.TabIndex = 76
        Me.ToolStrip.Text = FetchResource(48754)
        '
        'BtnNew
        '
        Me.BtnNew.Image = CType(resources.GetObject(FetchResource(48778)), System.Drawing.Image)
        Me.BtnNew.ImageTransparentColor = System.Drawing.Color.White
        Me.BtnNew.Name = FetchResource(48806)
        Me.BtnNew.Size = New System.Drawing.Size(52, 22)
        Me.BtnNew.Text = FetchResource(48822)
        '
        'BtnOpen
        '
        Me.BtnOpen.Image = CType(resources.GetObject(FetchResource(48830)), System.Drawing.Image)
        Me.BtnOpen.ImageTransparentColor = System.Drawing.Color.White
        Me.BtnOpen.Name = FetchResource(48860)
        Me.BtnOpen.Size = New System.Drawing.Size(52, 22)
        Me.BtnOpen.Text = FetchResource(48878)
        '
        'BtnSave
        '
        Me.BtnSave.Image = CType(resources.GetObject(FetchResource(48886)), System.Drawing.Image)
        Me.BtnSave.ImageTransparentColor = System.Drawing.Color.White
        Me.BtnSave.Name = FetchResource(48916)
        Me.BtnSave.Size = New System.Drawing.Size(52, 22)
        Me.BtnSave.Text = FetchResource(48934)
        '
        'BtnSaveAs
        '
        Me.BtnSaveAs.Image = CType(resources.GetObject(FetchResource(48942)), System.Drawing.Image)
        Me.BtnSaveAs.ImageTransparentColor = System.Drawing.Color.White
        Me.BtnSaveAs.Name = FetchResource(48976)
        Me.BtnSaveAs.Size = New System.Drawing.Size(64, 22)
        Me.BtnSaveAs.Text = FetchResource(48998)
        '
        'MainForm
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1038, 594)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.MyPanel2)
        Me.Controls.Add(Me.MyPanel1)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.Splitter2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Name = FetchResource(61782)
        Me.Text = FetchResource(61782)
        Me.Panel1.ResumeLayout(False)
        Me.MyPanel3.ResumeLayout(False)
        Me.MyPanel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.MyPanel4.ResumeLayout(False)
        Me.MyPanel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.MyPanel2.ResumeLayout(False)
        Me.MyPanel2.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MyPanel1.ResumeLayout(False)
        Me.MyPanel1.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
