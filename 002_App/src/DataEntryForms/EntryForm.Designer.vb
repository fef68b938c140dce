Namespace DataEntryForms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EntryForm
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
        Me.myPanel1 = New System.Windows.Forms.Panel()
        Me.PngButton1 = New Buttons.PngButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.MyPanel2 = New App.Controls.TrackingPanel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.剪切ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.复制ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.粘贴ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.全选ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.删除ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.myPanel1.SuspendLayout()
        Me.MyPanel2.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'myPanel1
        '
        Me.myPanel1.BackColor = System.Drawing.Color.FromArgb(16, 124, 16)
        Me.myPanel1.BackgroundImage = Localization2.LocalizedResources.Background2
        Me.myPanel1.Controls.Add(Me.PngButton1)
        Me.myPanel1.Controls.Add(Me.Label6)
        Me.myPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.myPanel1.Location = New System.Drawing.Point(0, 0)
        Me.myPanel1.Name = Localization3.ResourceLookup.GetString(48182)
        Me.myPanel1.Size = New System.Drawing.Size(415, 39)
        Me.myPanel1.TabIndex = 13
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
        Me.PngButton1.Location = New System.Drawing.Point(370, 0)
        Me.PngButton1.Name = Localization3.ResourceLookup.GetString(5296)
        Me.PngButton1.Size = New System.Drawing.Size(45, 30)
        Me.PngButton1.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font(CStr(Localization3.ResourceLookup.GetString(5214)), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(7, 9)
        Me.Label6.Name = Localization3.ResourceLookup.GetString(5268)
        Me.Label6.Size = New System.Drawing.Size(161, 16)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = Localization3.ResourceLookup.GetString(48202)
        '
        'MyPanel2
        '
        Me.MyPanel2.BackColor = System.Drawing.Color.FromArgb(240, 240, 240)
        Me.MyPanel2.Controls.Add(Me.Button2)
        Me.MyPanel2.Controls.Add(Me.Button1)
        Me.MyPanel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.MyPanel2.Location = New System.Drawing.Point(0, 188)
        Me.MyPanel2.Name = Localization3.ResourceLookup.GetString(5194)
        Me.MyPanel2.Size = New System.Drawing.Size(415, 50)
        Me.MyPanel2.TabIndex = 14
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(0, 144, 111)
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.ForeColor = System.Drawing.Color.White
        Me.Button2.Location = New System.Drawing.Point(194, 7)
        Me.Button2.Name = Localization3.ResourceLookup.GetString(7754)
        Me.Button2.Size = New System.Drawing.Size(95, 35)
        Me.Button2.TabIndex = 168
        Me.Button2.Text = Localization3.ResourceLookup.GetString(5240)
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(0, 144, 111)
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(305, 7)
        Me.Button1.Name = Localization3.ResourceLookup.GetString(5222)
        Me.Button1.Size = New System.Drawing.Size(95, 35)
        Me.Button1.TabIndex = 169
        Me.Button1.Text = Localization3.ResourceLookup.GetString(48224)
        Me.Button1.UseVisualStyleBackColor = False
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(289, 101)
        Me.TextBox4.Name = Localization3.ResourceLookup.GetString(24322)
        Me.TextBox4.ShortcutsEnabled = False
        Me.TextBox4.Size = New System.Drawing.Size(93, 21)
        Me.TextBox4.TabIndex = 164
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(233, 106)
        Me.Label1.Name = Localization3.ResourceLookup.GetString(5440)
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 173
        Me.Label1.Text = Localization3.ResourceLookup.GetString(47778)
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(108, 100)
        Me.TextBox3.Name = Localization3.ResourceLookup.GetString(24342)
        Me.TextBox3.ShortcutsEnabled = False
        Me.TextBox3.Size = New System.Drawing.Size(119, 21)
        Me.TextBox3.TabIndex = 163
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(38, 105)
        Me.Label3.Name = Localization3.ResourceLookup.GetString(8058)
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 172
        Me.Label3.Text = Localization3.ResourceLookup.GetString(47790)
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(108, 138)
        Me.TextBox5.Name = Localization3.ResourceLookup.GetString(24022)
        Me.TextBox5.ShortcutsEnabled = False
        Me.TextBox5.Size = New System.Drawing.Size(119, 21)
        Me.TextBox5.TabIndex = 165
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(38, 142)
        Me.Label2.Name = Localization3.ResourceLookup.GetString(5364)
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 171
        Me.Label2.Text = Localization3.ResourceLookup.GetString(47824)
        '
        'TextBox1
        '
        Me.TextBox1.ContextMenuStrip = Me.ContextMenuStrip2
        Me.TextBox1.Location = New System.Drawing.Point(108, 63)
        Me.TextBox1.Name = Localization3.ResourceLookup.GetString(8560)
        Me.TextBox1.Size = New System.Drawing.Size(274, 21)
        Me.TextBox1.TabIndex = 162
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(38, 67)
        Me.Label4.Name = Localization3.ResourceLookup.GetString(8042)
        Me.Label4.Size = New System.Drawing.Size(65, 12)
        Me.Label4.TabIndex = 170
        Me.Label4.Text = Localization3.ResourceLookup.GetString(47764)
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.剪切ToolStripMenuItem1, Me.复制ToolStripMenuItem1, Me.粘贴ToolStripMenuItem1, Me.ToolStripSeparator1, Me.全选ToolStripMenuItem1, Me.删除ToolStripMenuItem1})
        Me.ContextMenuStrip2.Name = Localization3.ResourceLookup.GetString(15540)
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(101, 120)
        '
        '剪切ToolStripMenuItem1
        '
        Me.剪切ToolStripMenuItem1.Name = Localization3.ResourceLookup.GetString(23382)
        Me.剪切ToolStripMenuItem1.Size = New System.Drawing.Size(100, 22)
        Me.剪切ToolStripMenuItem1.Text = Localization3.ResourceLookup.GetString(23426)
        '
        '复制ToolStripMenuItem1
        '
        Me.复制ToolStripMenuItem1.Name = Localization3.ResourceLookup.GetString(23434)
        Me.复制ToolStripMenuItem1.Size = New System.Drawing.Size(100, 22)
        Me.复制ToolStripMenuItem1.Text = Localization3.ResourceLookup.GetString(8580)
        '
        '粘贴ToolStripMenuItem1
        '
        Me.粘贴ToolStripMenuItem1.Name = Localization3.ResourceLookup.GetString(23478)
        Me.粘贴ToolStripMenuItem1.Size = New System.Drawing.Size(100, 22)
        Me.粘贴ToolStripMenuItem1.Text = Localization3.ResourceLookup.GetString(8532)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = Localization3.ResourceLookup.GetString(23522)
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(97, 6)
        '
        '全选ToolStripMenuItem1
        '
        Me.全选ToolStripMenuItem1.Name = Localization3.ResourceLookup.GetString(23564)
        Me.全选ToolStripMenuItem1.Size = New System.Drawing.Size(100, 22)
        Me.全选ToolStripMenuItem1.Text = Localization3.ResourceLookup.GetString(23608)
        '
        '删除ToolStripMenuItem1
        '
        Me.删除ToolStripMenuItem1.Name = Localization3.ResourceLookup.GetString(23616)
        Me.删除ToolStripMenuItem1.Size = New System.Drawing.Size(100, 22)
        Me.删除ToolStripMenuItem1.Text = Localization3.ResourceLookup.GetString(11082)
        '
        'EntryForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(252, 252, 252)
        Me.ClientSize = New System.Drawing.Size(415, 238)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.MyPanel2)
        Me.Controls.Add(Me.myPanel1)
        Me.WindowBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = Localization3.ResourceLookup.GetString(48202)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = Localization3.ResourceLookup.GetString(48202)
        Me.myPanel1.ResumeLayout(False)
        Me.myPanel1.PerformLayout()
        Me.MyPanel2.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents myPanel1 As System.Windows.Forms.Panel
    Friend WithEvents PngButton1 As Buttons.PngButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents MyPanel2 As App.Controls.TrackingPanel
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 剪切ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 复制ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 粘贴ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 全选ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 删除ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
