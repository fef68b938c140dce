Namespace Views
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 登录
    Inherits App.Forms9.SkinForm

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(登录))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PngButton1 = New Buttons.PngButton()
        Me.PngButton4 = New Buttons.PngButton()
        Me.PngButton3 = New Buttons.PngButton()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
        Me.MyPanel3 = New App.Controls.TrackingPanel()
        Me.PngButton2 = New Buttons.PngButton()
        Me.MyTextBox3 = New TextControls.ContextTextBox()
        Me.MyTextBox2 = New TextControls.ContextTextBox()
        Me.MyTextBox1 = New TextControls.ContextTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.pictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.MyPanel2 = New App.Controls.TrackingPanel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.MyPanel1 = New App.Controls.TrackingPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MyPanel3.SuspendLayout()
        CType(Me.pictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MyPanel2.SuspendLayout()
        Me.MyPanel1.SuspendLayout()
        Me.SuspendLayout()
        Me.PngButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PngButton1.BackColor = System.Drawing.Color.Transparent
        Me.PngButton1.BackgroundImage = Localization2.LocalizedResources.ResourceBitmap44
        Me.PngButton1.buttonDownImage = Localization2.LocalizedResources.ResourceBitmap46
        Me.PngButton1.buttonText = ""
        Me.PngButton1.buttonEnterImage = Localization2.LocalizedResources.ResourceBitmap45
        Me.PngButton1.buttonTransparent = 255
        Me.PngButton1.buttonBackColor = System.Drawing.Color.White
        Me.PngButton1.buttonNormalImage = Localization2.LocalizedResources.ResourceBitmap44
        Me.PngButton1.Location = New System.Drawing.Point(342, 0)
        Me.PngButton1.Name = CStr(Localization3.ResourceLookup.GetString(5296))
        Me.PngButton1.Size = New System.Drawing.Size(45, 30)
        Me.PngButton1.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.PngButton1, CStr(Localization3.ResourceLookup.GetString(15666)))
        Me.PngButton4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PngButton4.BackColor = System.Drawing.Color.Transparent
        Me.PngButton4.BackgroundImage = Localization2.LocalizedResources.ResourceBitmap54
        Me.PngButton4.buttonDownImage = Localization2.LocalizedResources.ResourceBitmap56
        Me.PngButton4.buttonText = ""
        Me.PngButton4.buttonEnterImage = Localization2.LocalizedResources.ResourceBitmap55
        Me.PngButton4.buttonTransparent = 255
        Me.PngButton4.buttonBackColor = System.Drawing.Color.White
        Me.PngButton4.buttonNormalImage = Localization2.LocalizedResources.ResourceBitmap54
        Me.PngButton4.Location = New System.Drawing.Point(298, 0)
        Me.PngButton4.Name = CStr(Localization3.ResourceLookup.GetString(27900))
        Me.PngButton4.Size = New System.Drawing.Size(45, 30)
        Me.PngButton4.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.PngButton4, CStr(Localization3.ResourceLookup.GetString(27924)))
        Me.PngButton3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PngButton3.BackColor = System.Drawing.Color.Transparent
        Me.PngButton3.BackgroundImage = Localization2.LocalizedResources.ResourceBitmap17
        Me.PngButton3.buttonDownImage = Localization2.LocalizedResources.ResourceBitmap19
        Me.PngButton3.buttonText = ""
        Me.PngButton3.buttonEnterImage = Localization2.LocalizedResources.ResourceBitmap18
        Me.PngButton3.buttonTransparent = 255
        Me.PngButton3.buttonBackColor = System.Drawing.Color.White
        Me.PngButton3.buttonNormalImage = Localization2.LocalizedResources.ResourceBitmap17
        Me.PngButton3.Location = New System.Drawing.Point(388, 0)
        Me.PngButton3.Name = CStr(Localization3.ResourceLookup.GetString(12624))
        Me.PngButton3.Size = New System.Drawing.Size(45, 30)
        Me.PngButton3.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.PngButton3, CStr(Localization3.ResourceLookup.GetString(7538)))
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 500
        Me.Timer2.Interval = 5000
        Me.MyPanel3.Controls.Add(Me.PngButton2)
        Me.MyPanel3.Controls.Add(Me.MyTextBox3)
        Me.MyPanel3.Controls.Add(Me.MyTextBox2)
        Me.MyPanel3.Controls.Add(Me.MyTextBox1)
        Me.MyPanel3.Controls.Add(Me.Label9)
        Me.MyPanel3.Controls.Add(Me.pictureBox2)
        Me.MyPanel3.Controls.Add(Me.Label7)
        Me.MyPanel3.Controls.Add(Me.Label6)
        Me.MyPanel3.Controls.Add(Me.Label5)
        Me.MyPanel3.Controls.Add(Me.Label4)
        Me.MyPanel3.Controls.Add(Me.Label3)
        Me.MyPanel3.Controls.Add(Me.Label2)
        Me.MyPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyPanel3.Location = New System.Drawing.Point(0, 108)
        Me.MyPanel3.Name = CStr(Localization3.ResourceLookup.GetString(5320))
        Me.MyPanel3.Size = New System.Drawing.Size(433, 161)
        Me.MyPanel3.TabIndex = 2
        Me.PngButton2.BackColor = System.Drawing.Color.Transparent
        Me.PngButton2.BackgroundImage = Localization2.LocalizedResources.ResourceBitmap32
        Me.PngButton2.buttonDownImage = Localization2.LocalizedResources.ResourceBitmap34
        Me.PngButton2.buttonText = ""
        Me.PngButton2.buttonEnterImage = Localization2.LocalizedResources.ResourceBitmap33
        Me.PngButton2.buttonTransparent = 255
        Me.PngButton2.buttonBackColor = System.Drawing.Color.White
        Me.PngButton2.buttonNormalImage = Localization2.LocalizedResources.ResourceBitmap32
        Me.PngButton2.Enabled = False
        Me.PngButton2.Location = New System.Drawing.Point(291, 29)
        Me.PngButton2.Name = CStr(Localization3.ResourceLookup.GetString(15676))
        Me.PngButton2.Size = New System.Drawing.Size(111, 112)
        Me.PngButton2.TabIndex = 96
        Me.MyTextBox3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MyTextBox3.Location = New System.Drawing.Point(98, 123)
        Me.MyTextBox3.MaxLength = 4
        Me.MyTextBox3.Name = CStr(Localization3.ResourceLookup.GetString(27938))
        Me.MyTextBox3.HintText = ""
        Me.MyTextBox3.ShowContextMenu = True
        Me.MyTextBox3.Size = New System.Drawing.Size(105, 14)
        Me.MyTextBox3.TabIndex = 95
        Me.MyTextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MyTextBox2.Location = New System.Drawing.Point(98, 81)
        Me.MyTextBox2.MaxLength = 20
        Me.MyTextBox2.Name = CStr(Localization3.ResourceLookup.GetString(27962))
        Me.MyTextBox2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.MyTextBox2.HintText = ""
        Me.MyTextBox2.ShowContextMenu = True
        Me.MyTextBox2.Size = New System.Drawing.Size(173, 14)
        Me.MyTextBox2.TabIndex = 94
        Me.MyTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MyTextBox1.Location = New System.Drawing.Point(98, 39)
        Me.MyTextBox1.MaxLength = 20
        Me.MyTextBox1.Name = CStr(Localization3.ResourceLookup.GetString(5340))
        Me.MyTextBox1.HintText = ""
        Me.MyTextBox1.ShowContextMenu = True
        Me.MyTextBox1.Size = New System.Drawing.Size(173, 14)
        Me.MyTextBox1.TabIndex = 93
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Green
        Me.Label9.Location = New System.Drawing.Point(98, 13)
        Me.Label9.Name = CStr(Localization3.ResourceLookup.GetString(7572))
        Me.Label9.Size = New System.Drawing.Size(29, 12)
        Me.Label9.TabIndex = 91
        Me.Label9.Text = CStr(Localization3.ResourceLookup.GetString(3332))
        Me.Label9.Visible = False
        Me.pictureBox2.BackColor = System.Drawing.Color.AliceBlue
        Me.pictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pictureBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictureBox2.Location = New System.Drawing.Point(214, 115)
        Me.pictureBox2.Name = CStr(Localization3.ResourceLookup.GetString(27986))
        Me.pictureBox2.Size = New System.Drawing.Size(59, 27)
        Me.pictureBox2.TabIndex = 90
        Me.pictureBox2.TabStop = False
        Me.Label7.BackColor = System.Drawing.Color.White
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Label7.Location = New System.Drawing.Point(95, 116)
        Me.Label7.Name = CStr(Localization3.ResourceLookup.GetString(7786))
        Me.Label7.Size = New System.Drawing.Size(110, 26)
        Me.Label7.TabIndex = 89
        Me.Label6.BackColor = System.Drawing.Color.White
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Label6.Location = New System.Drawing.Point(95, 74)
        Me.Label6.Name = CStr(Localization3.ResourceLookup.GetString(5268))
        Me.Label6.Size = New System.Drawing.Size(178, 26)
        Me.Label6.TabIndex = 88
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Label5.Location = New System.Drawing.Point(95, 32)
        Me.Label5.Name = CStr(Localization3.ResourceLookup.GetString(8004))
        Me.Label5.Size = New System.Drawing.Size(178, 26)
        Me.Label5.TabIndex = 87
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(240, 240, 240)
        Me.Label4.Location = New System.Drawing.Point(43, 116)
        Me.Label4.Name = CStr(Localization3.ResourceLookup.GetString(8042))
        Me.Label4.Size = New System.Drawing.Size(51, 26)
        Me.Label4.TabIndex = 86
        Me.Label4.Text = CStr(Localization3.ResourceLookup.GetString(28012))
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(240, 240, 240)
        Me.Label3.Location = New System.Drawing.Point(43, 74)
        Me.Label3.Name = CStr(Localization3.ResourceLookup.GetString(8058))
        Me.Label3.Size = New System.Drawing.Size(51, 26)
        Me.Label3.TabIndex = 85
        Me.Label3.Text = CStr(Localization3.ResourceLookup.GetString(28022))
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(240, 240, 240)
        Me.Label2.Location = New System.Drawing.Point(43, 32)
        Me.Label2.Name = CStr(Localization3.ResourceLookup.GetString(5364))
        Me.Label2.Size = New System.Drawing.Size(51, 26)
        Me.Label2.TabIndex = 84
        Me.Label2.Text = CStr(Localization3.ResourceLookup.GetString(28030))
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MyPanel2.BackColor = System.Drawing.Color.FromArgb(240, 240, 240)
        Me.MyPanel2.Controls.Add(Me.Label10)
        Me.MyPanel2.Controls.Add(Me.Label8)
        Me.MyPanel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.MyPanel2.Location = New System.Drawing.Point(0, 269)
        Me.MyPanel2.Name = CStr(Localization3.ResourceLookup.GetString(5194))
        Me.MyPanel2.Size = New System.Drawing.Size(433, 29)
        Me.MyPanel2.TabIndex = 1
        Me.Label10.AutoEllipsis = True
        Me.Label10.Location = New System.Drawing.Point(317, 8)
        Me.Label10.Name = CStr(Localization3.ResourceLookup.GetString(7720))
        Me.Label10.Size = New System.Drawing.Size(107, 12)
        Me.Label10.TabIndex = 92
        Me.Label10.Text = CStr(Localization3.ResourceLookup.GetString(14632))
        Me.Label8.AutoEllipsis = True
        Me.Label8.Location = New System.Drawing.Point(12, 8)
        Me.Label8.Name = CStr(Localization3.ResourceLookup.GetString(7900))
        Me.Label8.Size = New System.Drawing.Size(204, 12)
        Me.Label8.TabIndex = 80
        Me.Label8.Text = CStr(Localization3.ResourceLookup.GetString(28038))
        Me.MyPanel1.BackgroundImage = Localization2.LocalizedResources.ResourceBitmap37
        Me.MyPanel1.Controls.Add(Me.Label1)
        Me.MyPanel1.Controls.Add(Me.PngButton1)
        Me.MyPanel1.Controls.Add(Me.PngButton4)
        Me.MyPanel1.Controls.Add(Me.PngButton3)
        Me.MyPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MyPanel1.Location = New System.Drawing.Point(0, 0)
        Me.MyPanel1.Name = CStr(Localization3.ResourceLookup.GetString(5248))
        Me.MyPanel1.Size = New System.Drawing.Size(433, 108)
        Me.MyPanel1.TabIndex = 0
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font(CStr(Localization3.ResourceLookup.GetString(5214)), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(8, 10)
        Me.Label1.Name = CStr(Localization3.ResourceLookup.GetString(5440))
        Me.Label1.Size = New System.Drawing.Size(144, 16)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = CStr(Localization3.ResourceLookup.GetString(13634))
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(252, 252, 252)
        Me.ClientSize = New System.Drawing.Size(433, 298)
        Me.Controls.Add(Me.MyPanel3)
        Me.Controls.Add(Me.MyPanel2)
        Me.Controls.Add(Me.MyPanel1)
        Me.Icon = CType(resources.GetObject(CStr(Localization3.ResourceLookup.GetString(5476))), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = CStr(Localization3.ResourceLookup.GetString(28062))
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = CStr(Localization3.ResourceLookup.GetString(28062))
        Me.MyPanel3.ResumeLayout(False)
        Me.MyPanel3.PerformLayout()
        CType(Me.pictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MyPanel2.ResumeLayout(False)
        Me.MyPanel1.ResumeLayout(False)
        Me.MyPanel1.PerformLayout()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents MyPanel1 As App.Controls.TrackingPanel
    Friend WithEvents MyPanel2 As App.Controls.TrackingPanel
    Friend WithEvents MyPanel3 As App.Controls.TrackingPanel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents PngButton1 As Buttons.PngButton
    Friend WithEvents PngButton4 As Buttons.PngButton
    Friend WithEvents PngButton3 As Buttons.PngButton
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Private WithEvents pictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox3 As TextControls.ContextTextBox
    Friend WithEvents MyTextBox2 As TextControls.ContextTextBox
    Friend WithEvents MyTextBox1 As TextControls.ContextTextBox
    Friend WithEvents PngButton2 As Buttons.PngButton
End Class
End Namespace
