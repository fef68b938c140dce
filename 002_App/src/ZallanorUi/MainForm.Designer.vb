Namespace ZallanorUi
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits App.Forms9.SkinForm
    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then

                If Not components Is Nothing Then
                    components.Dispose()
                End If


            End If

        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.myPanel1 = New System.Windows.Forms.Panel()
        Me.PngButton1 = New Buttons.PngButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.MyPanel2 = New App.Controls.TrackingPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.RefreshTimer = New System.Windows.Forms.Timer(Me.components)
        Me.myPanel1.SuspendLayout()
        Me.MyPanel2.SuspendLayout()
        Me.SuspendLayout()
        Me.myPanel1.BackColor = System.Drawing.Color.FromArgb(16, 124, 16)
        Me.myPanel1.BackgroundImage = Localization2.LocalizedResources.Background2
        Me.myPanel1.Controls.Add(Me.PngButton1)
        Me.myPanel1.Controls.Add(Me.Label6)
        Me.myPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.myPanel1.Location = New System.Drawing.Point(0, 0)
        Me.myPanel1.Name = CStr(Localization3.ResourceLookup.GetString(48182))
        Me.myPanel1.Size = New System.Drawing.Size(368, 39)
        Me.myPanel1.TabIndex = 12
        Me.PngButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PngButton1.BackColor = System.Drawing.Color.Transparent
        Me.PngButton1.BackgroundImage = Localization2.LocalizedResources.ResourceBitmap17()
        Me.PngButton1.buttonDownImage = Localization2.LocalizedResources.ResourceBitmap19()
        Me.PngButton1.buttonText = ""
        Me.PngButton1.buttonEnterImage = Localization2.LocalizedResources.ResourceBitmap18()
        Me.PngButton1.buttonTransparent = 255
        Me.PngButton1.buttonBackColor = System.Drawing.Color.White
        Me.PngButton1.buttonNormalImage = Localization2.LocalizedResources.ResourceBitmap17()
        Me.PngButton1.Location = New System.Drawing.Point(323, 0)
        Me.PngButton1.Name = CStr(Localization3.ResourceLookup.GetString(5296))
        Me.PngButton1.Size = New System.Drawing.Size(45, 30)
        Me.PngButton1.TabIndex = 6
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font(CStr(Localization3.ResourceLookup.GetString(5214)), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(7, 9)
        Me.Label6.Name = CStr(Localization3.ResourceLookup.GetString(5268))
        Me.Label6.Size = New System.Drawing.Size(110, 16)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = CStr(Localization3.ResourceLookup.GetString(50350))
        Me.MyPanel2.BackColor = System.Drawing.Color.FromArgb(240, 240, 240)
        Me.MyPanel2.Controls.Add(Me.Button1)
        Me.MyPanel2.Controls.Add(Me.Button2)
        Me.MyPanel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.MyPanel2.Location = New System.Drawing.Point(0, 142)
        Me.MyPanel2.Name = CStr(Localization3.ResourceLookup.GetString(5194))
        Me.MyPanel2.Size = New System.Drawing.Size(368, 43)
        Me.MyPanel2.TabIndex = 24
        Me.Label2.AutoEllipsis = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(17, 61)
        Me.Label2.Name = CStr(Localization3.ResourceLookup.GetString(5364))
        Me.Label2.Size = New System.Drawing.Size(329, 38)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = CStr(Localization3.ResourceLookup.GetString(50366))
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1.Enabled = False
        Me.CheckBox1.Location = New System.Drawing.Point(20, 106)
        Me.CheckBox1.Name = CStr(Localization3.ResourceLookup.GetString(24914))
        Me.CheckBox1.Size = New System.Drawing.Size(144, 16)
        Me.CheckBox1.TabIndex = 27
        Me.CheckBox1.Text = CStr(Localization3.ResourceLookup.GetString(50396))
        Me.CheckBox1.UseVisualStyleBackColor = False
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(0, 144, 111)
        Me.Button2.Enabled = False
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.ForeColor = System.Drawing.Color.White
        Me.Button2.Location = New System.Drawing.Point(191, 8)
        Me.Button2.Name = CStr(Localization3.ResourceLookup.GetString(7754))
        Me.Button2.Size = New System.Drawing.Size(65, 28)
        Me.Button2.TabIndex = 26
        Me.Button2.Text = CStr(Localization3.ResourceLookup.GetString(5240))
        Me.Button2.UseVisualStyleBackColor = False
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(0, 144, 111)
        Me.Button1.Enabled = False
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(272, 8)
        Me.Button1.Name = CStr(Localization3.ResourceLookup.GetString(5222))
        Me.Button1.Size = New System.Drawing.Size(87, 28)
        Me.Button1.TabIndex = 25
        Me.Button1.Text = CStr(Localization3.ResourceLookup.GetString(11836))
        Me.Button1.UseVisualStyleBackColor = False
        Me.RefreshTimer.Interval = 1000
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(252, 252, 252)
        Me.ClientSize = New System.Drawing.Size(368, 185)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.MyPanel2)
        Me.Controls.Add(Me.myPanel1)
        Me.WindowBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = CStr(Localization3.ResourceLookup.GetString(50350))
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = CStr(Localization3.ResourceLookup.GetString(50350))
        Me.myPanel1.ResumeLayout(False)
        Me.myPanel1.PerformLayout()
        Me.MyPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents myPanel1 As System.Windows.Forms.Panel
    Friend WithEvents PngButton1 As Buttons.PngButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents MyPanel2 As App.Controls.TrackingPanel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents RefreshTimer As System.Windows.Forms.Timer
End Class
End Namespace
