Namespace App.Ui
Partial Class 快递出账易综合版
    Inherits App.Forms9.SkinForm

    '注意: 以下过程是 Windows 窗体设计器所必需的
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me._resource = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(快递出账易综合版))
        Me.StatusStrip1 = New StatusStrip()
        Me.ToolStripStatusLabel1 = New ToolStripStatusLabel()
        Me.ToolStripStatusLabel5 = New ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New ToolStripStatusLabel()
        Me.MyPanel3 = New App.Controls.TrackingPanel()
        Me.TabControl2 = New g.PageHost()
        Me.RefreshTimer = New System.Windows.Forms.Timer(Me._resource)
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.WorkerComponent = New System.Windows.Forms.Timer(Me._resource)
        Me.LanguageMenu = New System.Windows.Forms.Timer(Me._resource)
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker3 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker4 = New System.ComponentModel.BackgroundWorker()
        Me.Timer1 = New System.Windows.Forms.Timer(Me._resource)
        Me.ContextMenuStrip1 = New ContextMenuStrip(Me._resource)
        Me.SimplifiedChineseMenuItem = New ToolStripMenuItem()
        Me.EnglishMenuItem = New ToolStripMenuItem()
        Me.SetPasswordMenuItem = New ToolStripMenuItem()
        Me.ChangePasswordMenuItem = New ToolStripMenuItem()
        Me.TemplateDesignerMenuItem = New ToolStripMenuItem()
        Me.FileNameMenuItem = New ToolStripMenuItem()
        Me.Timer2 = New System.Windows.Forms.Timer(Me._resource)
        Me.HelperComponent = New ToolTip(Me._resource)
        Me.PngButton1 = New Buttons.PngButton()
        Me.PngButton2 = New Buttons.PngButton()
        Me.PngButton3 = New Buttons.PngButton()
        Me.MyPanel1 = New App.Controls.TrackingPanel()
        Me.TabControl1 = New g.PageHost()
        Me.MyPanel2 = New App.Controls.TrackingPanel()
        Me.MyPanel4 = New App.Controls.TrackingPanel()
        Me.Label1 = New Label()
        Me.StatusStrip1.SuspendLayout()
        Me.MyPanel3.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.MyPanel1.SuspendLayout()
        Me.MyPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = Color.White
        Me.StatusStrip1.Items.AddRange(New ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel5, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3})
        Me.StatusStrip1.Location = New Point(0, 684)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New Size(1020, 26)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 3
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BorderSides = ToolStripStatusLabelBorderSides.Right
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New Size(138, 21)
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        '
        'ToolStripStatusLabel5
        '
        Me.ToolStripStatusLabel5.BorderSides = ToolStripStatusLabelBorderSides.Right
        Me.ToolStripStatusLabel5.Name = "ToolStripStatusLabel5"
        Me.ToolStripStatusLabel5.Size = New Size(72, 21)
        Me.ToolStripStatusLabel5.Text = "ToolStripStatusLabel5"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.BorderSides = ToolStripStatusLabelBorderSides.Right
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New Size(132, 21)
        Me.ToolStripStatusLabel2.Text = "ToolStripStatusLabel2"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.IsLink = True
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New Size(104, 21)
        Me.ToolStripStatusLabel3.Text = "ToolStripStatusLabel3"
        '
        'MyPanel3
        '
        Me.MyPanel3.Controls.Add(Me.TabControl2)
        Me.MyPanel3.Dock = DockStyle.Fill
        Me.MyPanel3.Location = New Point(0, 140)
        Me.MyPanel3.Name = "MyPanel3"
        Me.MyPanel3.Size = New Size(1020, 544)
        Me.MyPanel3.TabIndex = 4
        '
        'TabControl2
        '
        Me.TabControl2.TabBorderColor = Color.FromArgb(252, 252, 252)
        Me.TabControl2.TabHoverColor = Color.White
        Me.TabControl2.TabSelectedColor = Color.FromArgb(34, 147, 26)
        Me.TabControl2.TabTextColor = Color.FromArgb(34, 147, 26)
        Me.TabControl2.Dock = DockStyle.Fill
        Me.TabControl2.TabFlatAppearance = False
        Me.TabControl2.TabDrawBorder = False
        Me.TabControl2.TabOwnerDraw = False
        Me.TabControl2.Location = New Point(0, 0)
        Me.TabControl2.TabRenderer = Nothing
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.Size = New Size(1020, 544)
        Me.TabControl2.TabBackground = Color.White
        Me.TabControl2.TabHighlightColor = Color.FromArgb(249, 252, 252)
        Me.TabControl2.TabGradientStart = Color.FromArgb(249, 252, 252)
        Me.TabControl2.TabGradientEnd = Color.FromArgb(112, 177, 112)
        Me.TabControl2.TabAnimated = True
        Me.TabControl2.Style = g.PageHost.TabStyle.Rounded
        Me.TabControl2.TabBackgroundImage = Nothing
        Me.TabControl2.TabHoverImage = Nothing
        Me.TabControl2.TabSelectedImage = Nothing
        Me.TabControl2.ItemSize = New Size(14, 14)
        Me.TabControl2.TabPadding = 25
        Me.TabControl2.MinimumSize = New Size(0, 0)
        Me.TabControl2.TabIndex = 2
        Me.TabControl2.TabSpacing = -8
        Me.TabControl2.TabMargin = 20
        Me.TabControl2.TabBorderWidth = 1
        '
        'RefreshTimer
        '
        Me.RefreshTimer.Enabled = True
        Me.RefreshTimer.Interval = 1000
        '
        'WorkerComponent
        '
        Me.WorkerComponent.Enabled = True
        Me.WorkerComponent.Interval = 15000
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New ToolStripItem() {Me.SimplifiedChineseMenuItem, Me.EnglishMenuItem, Me.SetPasswordMenuItem, Me.ChangePasswordMenuItem, Me.TemplateDesignerMenuItem, Me.FileNameMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New Size(125, 48)
        '
        'SimplifiedChineseMenuItem
        '
        Me.SimplifiedChineseMenuItem.Name = "SimplifiedChineseMenuItem"
        Me.SimplifiedChineseMenuItem.Size = New Size(124, 22)
        Me.SimplifiedChineseMenuItem.Text = "SimplifiedChineseMenuItem"
        '
        'EnglishMenuItem
        '
        Me.EnglishMenuItem.Name = "EnglishMenuItem"
        Me.EnglishMenuItem.Size = New Size(124, 22)
        Me.EnglishMenuItem.Text = "EnglishMenuItem"
        '
        'SetPasswordMenuItem
        '
        Me.SetPasswordMenuItem.Name = "SetPasswordMenuItem"
        Me.SetPasswordMenuItem.Size = New Size(124, 22)
        Me.SetPasswordMenuItem.Text = Localization3.ResourceLookup.GetString(71872)
        '
        'ChangePasswordMenuItem
        '
        Me.ChangePasswordMenuItem.Name = "ChangePasswordMenuItem"
        Me.ChangePasswordMenuItem.Size = New Size(124, 22)
        Me.ChangePasswordMenuItem.Text = Localization3.ResourceLookup.GetString(71798)
        '
        'TemplateDesignerMenuItem
        '
        Me.TemplateDesignerMenuItem.Name = "TemplateDesignerMenuItem"
        Me.TemplateDesignerMenuItem.Size = New Size(124, 22)
        Me.TemplateDesignerMenuItem.Text = Localization3.ResourceLookup.GetString(61782)
        '
        'FileNameMenuItem
        '
        Me.FileNameMenuItem.Name = "FileNameMenuItem"
        Me.FileNameMenuItem.Size = New Size(124, 22)
        Me.FileNameMenuItem.Text = Localization3.ResourceLookup.GetString(23368)
        '
        'LanguageMenu
        '
        Me.LanguageMenu.Interval = 300
        '
        'PngButton1
        '
        Me.PngButton1.Anchor = CType((AnchorStyles.Top Or AnchorStyles.Right), AnchorStyles)
        Me.PngButton1.BackColor = Color.Transparent
        Me.PngButton1.BackgroundImage = My.Resources.ThemeBackgroundImage1
        Me.PngButton1.buttonDownImage = My.Resources.ThemeBackgroundImage2
        Me.PngButton1.buttonText = ""
        Me.PngButton1.buttonEnterImage = My.Resources.ThemeBackgroundImage3
        Me.PngButton1.buttonTransparent = 255
        Me.PngButton1.buttonBackColor = Color.White
        Me.PngButton1.buttonNormalImage = My.Resources.ThemeBackgroundImage1
        Me.PngButton1.Location = New Point(883, 0)
        Me.PngButton1.Name = "PngButton1"
        Me.PngButton1.Size = New Size(45, 30)
        Me.PngButton1.TabIndex = 2
        Me.HelperComponent.SetToolTip(Me.PngButton1, "PngButton1")
        '
        'PngButton2
        '
        Me.PngButton2.Anchor = CType((AnchorStyles.Top Or AnchorStyles.Right), AnchorStyles)
        Me.PngButton2.BackColor = Color.Transparent
        Me.PngButton2.BackgroundImage = My.Resources.ThemeIcon1
        Me.PngButton2.buttonDownImage = My.Resources.ThemeIcon2
        Me.PngButton2.buttonText = ""
        Me.PngButton2.buttonEnterImage = My.Resources.ThemeIcon3
        Me.PngButton2.buttonTransparent = 255
        Me.PngButton2.buttonBackColor = Color.White
        Me.PngButton2.buttonNormalImage = My.Resources.ThemeIcon1
        Me.PngButton2.Location = New Point(929, 0)
        Me.PngButton2.Name = "PngButton2"
        Me.PngButton2.Size = New Size(45, 30)
        Me.PngButton2.TabIndex = 1
        Me.HelperComponent.SetToolTip(Me.PngButton2, "PngButton2")
        '
        'PngButton3
        '
        Me.PngButton3.Anchor = CType((AnchorStyles.Top Or AnchorStyles.Right), AnchorStyles)
        Me.PngButton3.BackColor = Color.Transparent
        Me.PngButton3.BackgroundImage = My.Resources.ThemeIcon4
        Me.PngButton3.buttonDownImage = My.Resources.ThemeIcon5
        Me.PngButton3.buttonText = ""
        Me.PngButton3.buttonEnterImage = My.Resources.ThemeIcon6
        Me.PngButton3.buttonTransparent = 255
        Me.PngButton3.buttonBackColor = Color.White
        Me.PngButton3.buttonNormalImage = My.Resources.ThemeIcon4
        Me.PngButton3.Location = New Point(975, 0)
        Me.PngButton3.Name = "PngButton3"
        Me.PngButton3.Size = New Size(45, 30)
        Me.PngButton3.TabIndex = 0
        Me.HelperComponent.SetToolTip(Me.PngButton3, "PngButton3")
        '
        'MyPanel1
        '
        Me.MyPanel1.BackColor = Color.FromArgb(34, 147, 26)
        Me.MyPanel1.BackgroundImage = My.Resources.ThemeBackgroundImage4
        Me.MyPanel1.BackgroundImageLayout = ImageLayout.None
        Me.MyPanel1.Controls.Add(Me.TabControl1)
        Me.MyPanel1.Controls.Add(Me.MyPanel2)
        Me.MyPanel1.Dock = DockStyle.Top
        Me.MyPanel1.Location = New Point(0, 0)
        Me.MyPanel1.Name = "MyPanel1"
        Me.MyPanel1.Size = New Size(1020, 140)
        Me.MyPanel1.TabIndex = 2
        '
        'TabControl1
        '
        Me.TabControl1.BackColor = Color.Transparent
        Me.TabControl1.TabBorderColor = Color.Transparent
        Me.TabControl1.TabHoverColor = Color.Transparent
        Me.TabControl1.TabSelectedColor = Color.Transparent
        Me.TabControl1.TabTextColor = Color.FromArgb(34, 147, 26)
        Me.TabControl1.Dock = DockStyle.Fill
        Me.TabControl1.TabFlatAppearance = False
        Me.TabControl1.TabDrawBorder = False
        Me.TabControl1.TabOwnerDraw = False
        Me.TabControl1.Location = New Point(0, 48)
        Me.TabControl1.TabRenderer = Nothing
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New Size(1020, 92)
        Me.TabControl1.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
        Me.TabControl1.TabBackground = Color.White
        Me.TabControl1.TabHighlightColor = Color.FromArgb(249, 252, 252)
        Me.TabControl1.TabGradientStart = Color.FromArgb(252, 252, 252)
        Me.TabControl1.TabGradientEnd = Color.FromArgb(112, 177, 112)
        Me.TabControl1.Style = g.PageHost.TabStyle.Rounded
        Me.TabControl1.TabBackgroundImage = Nothing
        Me.TabControl1.TabHoverImage = Nothing
        Me.TabControl1.TabSelectedImage = Nothing
        Me.TabControl1.TabHoverEnabled = False
        Me.TabControl1.TabPadding = 22
        Me.TabControl1.MinimumSize = New Size(0, 0)
        Me.TabControl1.TabIndex = 9
        Me.TabControl1.TabCornerRadius = 220
        Me.TabControl1.TabSpacing = -2
        Me.TabControl1.TabMargin = 15
        Me.TabControl1.TabBorderWidth = 1
        Me.TabControl1.TabShadowEnabled = False
        '
        'MyPanel2
        '
        Me.MyPanel2.BackColor = Color.Transparent
        Me.MyPanel2.Controls.Add(Me.MyPanel4)
        Me.MyPanel2.Controls.Add(Me.Label1)
        Me.MyPanel2.Controls.Add(Me.PngButton1)
        Me.MyPanel2.Controls.Add(Me.PngButton2)
        Me.MyPanel2.Controls.Add(Me.PngButton3)
        Me.MyPanel2.Dock = DockStyle.Top
        Me.MyPanel2.Location = New Point(0, 0)
        Me.MyPanel2.Name = "MyPanel2"
        Me.MyPanel2.Size = New Size(1020, 48)
        Me.MyPanel2.TabIndex = 0
        '
        'MyPanel4
        '
        Me.MyPanel4.BackgroundImage = My.Resources.ThemeIcon7
        Me.MyPanel4.BackgroundImageLayout = ImageLayout.Center
        Me.MyPanel4.Location = New Point(5, 5)
        Me.MyPanel4.Name = "MyPanel4"
        Me.MyPanel4.Size = New Size(40, 40)
        Me.MyPanel4.TabIndex = 22
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft YaHei", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.ForeColor = Color.White
        Me.Label1.Location = New Point(49, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New Size(144, 16)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "快递出账易"
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = AutoScaleMode.Font
        Me.ClientSize = New Size(1020, 710)
        Me.Controls.Add(Me.MyPanel3)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MyPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), Icon)
        Me.KeyPreview = True
        Me.Name = "快递出账易"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Text = "快递出账易"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MyPanel3.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.MyPanel1.ResumeLayout(False)
        Me.MyPanel2.ResumeLayout(False)
        Me.MyPanel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
