Imports Localization2
Imports Localization3

Namespace Ui
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.MyPanel3 = New App.Controls.TrackingPanel()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.MyPanel2 = New App.Controls.TrackingPanel()
        Me.MyPanel1 = New App.Controls.TrackingPanel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PngButton1 = New Buttons.PngButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.MyPanel3.SuspendLayout()
        Me.MyPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'MyPanel3
        '
        Me.MyPanel3.Controls.Add(Me.Button4)
        Me.MyPanel3.Controls.Add(Me.Button3)
        Me.MyPanel3.Controls.Add(Me.Label9)
        Me.MyPanel3.Controls.Add(Me.Label10)
        Me.MyPanel3.Controls.Add(Me.Button2)
        Me.MyPanel3.Controls.Add(Me.Label7)
        Me.MyPanel3.Controls.Add(Me.Label8)
        Me.MyPanel3.Controls.Add(Me.Button1)
        Me.MyPanel3.Controls.Add(Me.Label1)
        Me.MyPanel3.Controls.Add(Me.Label5)
        Me.MyPanel3.Controls.Add(Me.Label4)
        Me.MyPanel3.Controls.Add(Me.Label3)
        Me.MyPanel3.Controls.Add(Me.Label2)
        Me.MyPanel3.Controls.Add(Me.Label11)
        Me.MyPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyPanel3.Location = New System.Drawing.Point(157, 45)
        Me.MyPanel3.Name = CStr(ResourceLookup.GetString(5320))
        Me.MyPanel3.Size = New System.Drawing.Size(440, 412)
        Me.MyPanel3.TabIndex = 15
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.FromArgb(0, 144, 111)
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.ForeColor = System.Drawing.Color.White
        Me.Button4.Location = New System.Drawing.Point(312, 362)
        Me.Button4.Name = CStr(ResourceLookup.GetString(7520))
        Me.Button4.Size = New System.Drawing.Size(103, 26)
        Me.Button4.TabIndex = 18
        Me.Button4.Text = CStr(ResourceLookup.GetString(7538))
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.FromArgb(0, 144, 111)
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.ForeColor = System.Drawing.Color.White
        Me.Button3.Location = New System.Drawing.Point(312, 298)
        Me.Button3.Name = CStr(ResourceLookup.GetString(7546))
        Me.Button3.Size = New System.Drawing.Size(103, 26)
        Me.Button3.TabIndex = 16
        Me.Button3.Text = CStr(ResourceLookup.GetString(7564))
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(30, 298)
        Me.Label9.Name = CStr(ResourceLookup.GetString(7572))
        Me.Label9.Size = New System.Drawing.Size(229, 90)
        Me.Label9.TabIndex = 25
        Me.Label9.Text = CStr(ResourceLookup.GetString(7588))
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font(CStr(ResourceLookup.GetString(5214)), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label10.Location = New System.Drawing.Point(30, 275)
        Me.Label10.Name = CStr(ResourceLookup.GetString(7720))
        Me.Label10.Size = New System.Drawing.Size(83, 12)
        Me.Label10.TabIndex = 24
        Me.Label10.Text = CStr(ResourceLookup.GetString(7738))
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(0, 144, 111)
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.ForeColor = System.Drawing.Color.White
        Me.Button2.Location = New System.Drawing.Point(312, 222)
        Me.Button2.Name = CStr(ResourceLookup.GetString(7754))
        Me.Button2.Size = New System.Drawing.Size(103, 26)
        Me.Button2.TabIndex = 14
        Me.Button2.Text = CStr(ResourceLookup.GetString(7772))
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(28, 222)
        Me.Label7.Name = CStr(ResourceLookup.GetString(7786))
        Me.Label7.Size = New System.Drawing.Size(229, 44)
        Me.Label7.TabIndex = 23
        Me.Label7.Text = CStr(ResourceLookup.GetString(7802))
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font(CStr(ResourceLookup.GetString(5214)), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.Location = New System.Drawing.Point(28, 199)
        Me.Label8.Name = CStr(ResourceLookup.GetString(7900))
        Me.Label8.Size = New System.Drawing.Size(122, 12)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = CStr(ResourceLookup.GetString(7916))
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(0, 144, 111)
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(312, 149)
        Me.Button1.Name = CStr(ResourceLookup.GetString(5222))
        Me.Button1.Size = New System.Drawing.Size(103, 26)
        Me.Button1.TabIndex = 12
        Me.Button1.Text = CStr(ResourceLookup.GetString(7938))
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(30, 156)
        Me.Label1.Name = CStr(ResourceLookup.GetString(5440))
        Me.Label1.Size = New System.Drawing.Size(229, 32)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = CStr(ResourceLookup.GetString(7948))
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font(CStr(ResourceLookup.GetString(5214)), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(30, 133)
        Me.Label5.Name = CStr(ResourceLookup.GetString(8004))
        Me.Label5.Size = New System.Drawing.Size(122, 12)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = CStr(ResourceLookup.GetString(8020))
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Location = New System.Drawing.Point(32, 114)
        Me.Label4.Name = CStr(ResourceLookup.GetString(8042))
        Me.Label4.Size = New System.Drawing.Size(276, 2)
        Me.Label4.TabIndex = 19
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(29, 93)
        Me.Label3.Name = CStr(ResourceLookup.GetString(8058))
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = CStr(ResourceLookup.GetString(8074))
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(29, 57)
        Me.Label2.Name = CStr(ResourceLookup.GetString(5364))
        Me.Label2.Size = New System.Drawing.Size(275, 12)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = CStr(ResourceLookup.GetString(8086))
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font(CStr(ResourceLookup.GetString(5214)), 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label11.Location = New System.Drawing.Point(27, 26)
        Me.Label11.Name = CStr(ResourceLookup.GetString(8136))
        Me.Label11.Size = New System.Drawing.Size(232, 14)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = CStr(ResourceLookup.GetString(8154))
        '
        'MyPanel2
        '
        Me.MyPanel2.BackgroundImage = LocalizedResources.ResourceBitmap10()
        Me.MyPanel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.MyPanel2.Location = New System.Drawing.Point(0, 45)
        Me.MyPanel2.Name = CStr(ResourceLookup.GetString(5194))
        Me.MyPanel2.Size = New System.Drawing.Size(157, 412)
        Me.MyPanel2.TabIndex = 14
        '
        'MyPanel1
        '
        Me.MyPanel1.BackColor = System.Drawing.Color.FromArgb(240, 240, 240)
        Me.MyPanel1.Controls.Add(Me.LinkLabel1)
        Me.MyPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.MyPanel1.Location = New System.Drawing.Point(0, 457)
        Me.MyPanel1.Name = CStr(ResourceLookup.GetString(5248))
        Me.MyPanel1.Size = New System.Drawing.Size(597, 36)
        Me.MyPanel1.TabIndex = 13
        '
        'LinkLabel1
        '
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkLabel1.Location = New System.Drawing.Point(425, 11)
        Me.LinkLabel1.Name = CStr(ResourceLookup.GetString(8188))
        Me.LinkLabel1.Size = New System.Drawing.Size(162, 12)
        Me.LinkLabel1.TabIndex = 145
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = CStr(ResourceLookup.GetString(8212))
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(16, 124, 16)
        Me.Panel1.BackgroundImage = LocalizedResources.Background2
        Me.Panel1.Controls.Add(Me.PngButton1)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = CStr(ResourceLookup.GetString(8256))
        Me.Panel1.Size = New System.Drawing.Size(597, 45)
        Me.Panel1.TabIndex = 12
        '
        'PngButton1
        '
        Me.PngButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PngButton1.BackColor = System.Drawing.Color.Transparent
        Me.PngButton1.BackgroundImage = LocalizedResources.ResourceBitmap17()
        Me.PngButton1.buttonDownImage = LocalizedResources.ResourceBitmap19()
        Me.PngButton1.buttonText = ""
        Me.PngButton1.buttonEnterImage = LocalizedResources.ResourceBitmap18()
        Me.PngButton1.buttonTransparent = 255
        Me.PngButton1.buttonBackColor = System.Drawing.Color.White
        Me.PngButton1.buttonNormalImage = LocalizedResources.ResourceBitmap17()
        Me.PngButton1.Location = New System.Drawing.Point(552, 0)
        Me.PngButton1.Name = CStr(ResourceLookup.GetString(5296))
        Me.PngButton1.Size = New System.Drawing.Size(45, 30)
        Me.PngButton1.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font(CStr(ResourceLookup.GetString(5214)), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(7, 9)
        Me.Label6.Name = CStr(ResourceLookup.GetString(5268))
        Me.Label6.Size = New System.Drawing.Size(42, 16)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = CStr(ResourceLookup.GetString(8272))
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(252, 252, 252)
        Me.ClientSize = New System.Drawing.Size(597, 493)
        Me.Controls.Add(Me.MyPanel3)
        Me.Controls.Add(Me.MyPanel2)
        Me.Controls.Add(Me.MyPanel1)
        Me.Controls.Add(Me.Panel1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = CStr(ResourceLookup.GetString(8280))
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = CStr(ResourceLookup.GetString(8280))
        Me.MyPanel3.ResumeLayout(False)
        Me.MyPanel3.PerformLayout()
        Me.MyPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PngButton1 As Buttons.PngButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents MyPanel1 As App.Controls.TrackingPanel
    Friend WithEvents MyPanel2 As App.Controls.TrackingPanel
    Friend WithEvents MyPanel3 As App.Controls.TrackingPanel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
End Class
End Namespace
