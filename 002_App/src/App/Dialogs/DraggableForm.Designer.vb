Namespace App.Dialogs
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class DraggableForm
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

    'ЧҰОӘЧйјюЩШ¶ҜєНЗеАнОЎҪКТэРоФЪЙијЖЖчЦРРиТӘ
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents PngButton3 As Buttons.PngButton
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PngButton3 = New Buttons.PngButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(240, 240, 240)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 124)
        Me.Panel2.Name = CStr(Localization3.ResourceLookup.GetString(16308))
        Me.Panel2.Size = New System.Drawing.Size(391, 45)
        Me.Panel2.TabIndex = 11
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(0, 144, 111)
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font(CStr(Localization3.ResourceLookup.GetString(5214)), 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(296, 8)
        Me.Button1.Name = CStr(Localization3.ResourceLookup.GetString(5222))
        Me.Button1.Size = New System.Drawing.Size(83, 30)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = CStr(Localization3.ResourceLookup.GetString(16324))
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font(CStr(Localization3.ResourceLookup.GetString(5214)), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(7, 9)
        Me.Label6.Name = CStr(Localization3.ResourceLookup.GetString(5268))
        Me.Label6.Size = New System.Drawing.Size(42, 16)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = CStr(Localization3.ResourceLookup.GetString(3332))
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(16, 124, 16)
        Me.Panel1.BackgroundImage = Localization2.LocalizedResources.Background2
        Me.Panel1.Controls.Add(Me.PngButton3)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = CStr(Localization3.ResourceLookup.GetString(8256))
        Me.Panel1.Size = New System.Drawing.Size(391, 39)
        Me.Panel1.TabIndex = 10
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
        Me.PngButton3.Location = New System.Drawing.Point(346, 0)
        Me.PngButton3.Name = CStr(Localization3.ResourceLookup.GetString(12624))
        Me.PngButton3.Size = New System.Drawing.Size(45, 30)
        Me.PngButton3.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoEllipsis = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font(CStr(Localization3.ResourceLookup.GetString(5214)), 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(10, 42)
        Me.Label1.Name = CStr(Localization3.ResourceLookup.GetString(5440))
        Me.Label1.Size = New System.Drawing.Size(374, 79)
        Me.Label1.TabIndex = 9
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Timer1
        '
        Me.Timer1.Interval = 10
        '
        'DraggableForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(252, 252, 252)
        Me.ClientSize = New System.Drawing.Size(391, 169)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = CStr(Localization3.ResourceLookup.GetString(3332))
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = CStr(Localization3.ResourceLookup.GetString(3332))
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
