Namespace Screens
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FirstRunForm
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
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.PngButton3 = New Buttons.PngButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.MyPanel1 = New App.Controls.TrackingPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(16, 124, 16)
        Me.Panel3.BackgroundImage = Localization2.LocalizedResources.Background2
        Me.Panel3.Controls.Add(Me.PngButton3)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = Localization3.ResourceLookup.GetString(12608)
        Me.Panel3.Size = New System.Drawing.Size(434, 39)
        Me.Panel3.TabIndex = 11
        '
        'PngButton3
        '
        Me.PngButton3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PngButton3.BackColor = System.Drawing.Color.Transparent
        Me.PngButton3.BackgroundImage = Localization2.LocalizedResources.ResourceBitmap17()
        Me.PngButton3.buttonDownImage = Localization2.LocalizedResources.ResourceBitmap19()
        Me.PngButton3.buttonText = ""
        Me.PngButton3.buttonEnterImage = Localization2.LocalizedResources.ResourceBitmap18()
        Me.PngButton3.buttonTransparent = 255
        Me.PngButton3.buttonBackColor = System.Drawing.Color.White
        Me.PngButton3.buttonNormalImage = Localization2.LocalizedResources.ResourceBitmap17()
        Me.PngButton3.Enabled = False
        Me.PngButton3.Location = New System.Drawing.Point(389, 0)
        Me.PngButton3.Name = Localization3.ResourceLookup.GetString(12624)
        Me.PngButton3.Size = New System.Drawing.Size(45, 30)
        Me.PngButton3.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font(Localization3.ResourceLookup.GetString(5214), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(7, 9)
        Me.Label6.Name = Localization3.ResourceLookup.GetString(5268)
        Me.Label6.Size = New System.Drawing.Size(229, 16)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = Localization3.ResourceLookup.GetString(12648)
        '
        'MyPanel1
        '
        Me.MyPanel1.BackColor = System.Drawing.Color.FromArgb(240, 240, 240)
        Me.MyPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.MyPanel1.Location = New System.Drawing.Point(0, 238)
        Me.MyPanel1.Name = Localization3.ResourceLookup.GetString(5248)
        Me.MyPanel1.Size = New System.Drawing.Size(434, 29)
        Me.MyPanel1.TabIndex = 12
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(211, 68)
        Me.Label3.Name = Localization3.ResourceLookup.GetString(8058)
        Me.Label3.Size = New System.Drawing.Size(0, 12)
        Me.Label3.TabIndex = 94
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(213, 102)
        Me.Label2.Name = Localization3.ResourceLookup.GetString(5364)
        Me.Label2.Size = New System.Drawing.Size(0, 12)
        Me.Label2.TabIndex = 93
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label5.Location = New System.Drawing.Point(231, 202)
        Me.Label5.Name = Localization3.ResourceLookup.GetString(8004)
        Me.Label5.Size = New System.Drawing.Size(167, 12)
        Me.Label5.TabIndex = 92
        Me.Label5.Text = Localization3.ResourceLookup.GetString(12678)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label4.Location = New System.Drawing.Point(191, 175)
        Me.Label4.Name = Localization3.ResourceLookup.GetString(8042)
        Me.Label4.Size = New System.Drawing.Size(209, 12)
        Me.Label4.TabIndex = 91
        Me.Label4.Text = Localization3.ResourceLookup.GetString(12712)
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(29, 72)
        Me.Panel1.Name = Localization3.ResourceLookup.GetString(8256)
        Me.Panel1.Size = New System.Drawing.Size(142, 142)
        Me.Panel1.TabIndex = 95
        '
        'Timer1
        '
        Me.Timer1.Interval = 200
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'StartupForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(252, 252, 252)
        Me.ClientSize = New System.Drawing.Size(434, 267)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.MyPanel1)
        Me.Controls.Add(Me.Panel3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = Localization3.ResourceLookup.GetString(12764)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = Localization3.ResourceLookup.GetString(12764)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents PngButton3 As Buttons.PngButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents MyPanel1 As App.Controls.TrackingPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
End Class
End Namespace
