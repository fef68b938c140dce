Namespace App.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InputDialog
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MyPanel1 = New App.Controls.TrackingPanel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PngButton1 = New Buttons.PngButton()
        Me.MyPanel2 = New App.Controls.TrackingPanel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.剪切ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.复制ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.粘贴ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.全选ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.删除ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MyPanel1.SuspendLayout()
        Me.MyPanel2.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'MyPanel1
        '
        Me.MyPanel1.BackgroundImage = Localization2.LocalizedResources.Background2
        Me.MyPanel1.Controls.Add(Me.Label6)
        Me.MyPanel1.Controls.Add(Me.PngButton1)
        Me.MyPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MyPanel1.Location = New System.Drawing.Point(0, 0)
        Me.MyPanel1.Name = CStr(Localization3.ResourceLookup.GetString(5248))
        Me.MyPanel1.Size = New System.Drawing.Size(340, 43)
        Me.MyPanel1.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font(CStr(Localization3.ResourceLookup.GetString(5214)), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(4, 6)
        Me.Label6.Name = CStr(Localization3.ResourceLookup.GetString(5268))
        Me.Label6.Size = New System.Drawing.Size(93, 16)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = CStr(Localization3.ResourceLookup.GetString(23368))
        '
        'PngButton1
        '
        Me.PngButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PngButton1.BackColor = System.Drawing.Color.Transparent
        Me.PngButton1.BackgroundImage = Localization2.LocalizedResources.ResourceBitmap17()
        Me.PngButton1.buttonDownImage = Localization2.LocalizedResources.ResourceBitmap19()
        Me.PngButton1.buttonText = ""
        Me.PngButton1.buttonEnterImage = Localization2.LocalizedResources.ResourceBitmap18()
        Me.PngButton1.buttonTransparent = 255
        Me.PngButton1.buttonBackColor = System.Drawing.Color.White
        Me.PngButton1.buttonNormalImage = Localization2.LocalizedResources.ResourceBitmap17()
        Me.PngButton1.Location = New System.Drawing.Point(295, 0)
        Me.PngButton1.Name = CStr(Localization3.ResourceLookup.GetString(5296))
        Me.PngButton1.Size = New System.Drawing.Size(45, 30)
        Me.PngButton1.TabIndex = 1
        '
        'MyPanel2
        '
        Me.MyPanel2.BackColor = System.Drawing.Color.FromArgb(240, 240, 240)
        Me.MyPanel2.Controls.Add(Me.Button2)
        Me.MyPanel2.Controls.Add(Me.Button1)
        Me.MyPanel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.MyPanel2.Location = New System.Drawing.Point(0, 137)
        Me.MyPanel2.Name = CStr(Localization3.ResourceLookup.GetString(5194))
        Me.MyPanel2.Size = New System.Drawing.Size(340, 39)
        Me.MyPanel2.TabIndex = 1
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(0, 144, 111)
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.ForeColor = System.Drawing.Color.White
        Me.Button2.Location = New System.Drawing.Point(111, 6)
        Me.Button2.Name = CStr(Localization3.ResourceLookup.GetString(7754))
        Me.Button2.Size = New System.Drawing.Size(95, 25)
        Me.Button2.TabIndex = 12
        Me.Button2.Text = CStr(Localization3.ResourceLookup.GetString(5240))
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(0, 144, 111)
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(222, 6)
        Me.Button1.Name = CStr(Localization3.ResourceLookup.GetString(5222))
        Me.Button1.Size = New System.Drawing.Size(95, 25)
        Me.Button1.TabIndex = 13
        Me.Button1.Text = CStr(Localization3.ResourceLookup.GetString(11058))
        Me.Button1.UseVisualStyleBackColor = False
        '
        'TextBox2
        '
        Me.TextBox2.ContextMenuStrip = Me.ContextMenuStrip2
        Me.TextBox2.Location = New System.Drawing.Point(100, 61)
        Me.TextBox2.Name = CStr(Localization3.ResourceLookup.GetString(8540))
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.ShortcutsEnabled = False
        Me.TextBox2.Size = New System.Drawing.Size(217, 21)
        Me.TextBox2.TabIndex = 8
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.剪切ToolStripMenuItem1, Me.复制ToolStripMenuItem1, Me.粘贴ToolStripMenuItem1, Me.ToolStripSeparator1, Me.全选ToolStripMenuItem1, Me.删除ToolStripMenuItem1})
        Me.ContextMenuStrip2.Name = CStr(Localization3.ResourceLookup.GetString(15540))
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(101, 120)
        '
        '剪切ToolStripMenuItem1
        '
        Me.剪切ToolStripMenuItem1.Name = CStr(Localization3.ResourceLookup.GetString(23382))
        Me.剪切ToolStripMenuItem1.Size = New System.Drawing.Size(100, 22)
        Me.剪切ToolStripMenuItem1.Text = CStr(Localization3.ResourceLookup.GetString(23426))
        '
        '复制ToolStripMenuItem1
        '
        Me.复制ToolStripMenuItem1.Name = CStr(Localization3.ResourceLookup.GetString(23434))
        Me.复制ToolStripMenuItem1.Size = New System.Drawing.Size(100, 22)
        Me.复制ToolStripMenuItem1.Text = CStr(Localization3.ResourceLookup.GetString(8580))
        '
        '粘贴ToolStripMenuItem1
        '
        Me.粘贴ToolStripMenuItem1.Name = CStr(Localization3.ResourceLookup.GetString(23478))
        Me.粘贴ToolStripMenuItem1.Size = New System.Drawing.Size(100, 22)
        Me.粘贴ToolStripMenuItem1.Text = CStr(Localization3.ResourceLookup.GetString(8532))
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = CStr(Localization3.ResourceLookup.GetString(23522))
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(97, 6)
        '
        '全选ToolStripMenuItem1
        '
        Me.全选ToolStripMenuItem1.Name = CStr(Localization3.ResourceLookup.GetString(23564))
        Me.全选ToolStripMenuItem1.Size = New System.Drawing.Size(100, 22)
        Me.全选ToolStripMenuItem1.Text = CStr(Localization3.ResourceLookup.GetString(23608))
        '
        '删除ToolStripMenuItem1
        '
        Me.删除ToolStripMenuItem1.Name = CStr(Localization3.ResourceLookup.GetString(23616))
        Me.删除ToolStripMenuItem1.Size = New System.Drawing.Size(100, 22)
        Me.删除ToolStripMenuItem1.Text = CStr(Localization3.ResourceLookup.GetString(11082))
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(25, 66)
        Me.Label2.Name = CStr(Localization3.ResourceLookup.GetString(5364))
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = CStr(Localization3.ResourceLookup.GetString(23660))
        '
        'TextBox1
        '
        Me.TextBox1.ContextMenuStrip = Me.ContextMenuStrip2
        Me.TextBox1.Location = New System.Drawing.Point(100, 95)
        Me.TextBox1.Name = CStr(Localization3.ResourceLookup.GetString(8560))
        Me.TextBox1.Size = New System.Drawing.Size(217, 21)
        Me.TextBox1.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(25, 100)
        Me.Label1.Name = CStr(Localization3.ResourceLookup.GetString(5440))
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = CStr(Localization3.ResourceLookup.GetString(23674))
        '
        'InputDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(252, 252, 252)
        Me.ClientSize = New System.Drawing.Size(340, 176)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MyPanel2)
        Me.Controls.Add(Me.MyPanel1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = CStr(Localization3.ResourceLookup.GetString(23368))
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = CStr(Localization3.ResourceLookup.GetString(23368))
        Me.MyPanel1.ResumeLayout(False)
        Me.MyPanel1.PerformLayout()
        Me.MyPanel2.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MyPanel1 As App.Controls.TrackingPanel
    Friend WithEvents MyPanel2 As App.Controls.TrackingPanel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PngButton1 As Buttons.PngButton
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 剪切ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 复制ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 粘贴ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 全选ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 删除ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
