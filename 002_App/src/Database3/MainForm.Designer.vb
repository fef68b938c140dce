Namespace Database3
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits App.Forms9.SkinForm

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso Me.components IsNot Nothing Then
                Me.components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.myPanel1 = New System.Windows.Forms.Panel
        Me.PngButton1 = New Buttons.PngButton
        Me.Label6 = New System.Windows.Forms.Label
        Me.MyPanel2 = New App.Controls.TrackingPanel
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.剪切ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.复制ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.粘贴ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.全选ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.删除ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.TextBox9 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBox6 = New System.Windows.Forms.ComboBox
        Me.TextBox8 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.TextBox7 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.myPanel1.SuspendLayout()
        Me.MyPanel2.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'myPanel1
        '
        Me.myPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(16, Byte), Integer))
        Me.myPanel1.BackgroundImage = Localization2.LocalizedResources.Background2
        Me.myPanel1.Controls.Add(Me.PngButton1)
        Me.myPanel1.Controls.Add(Me.Label6)
        Me.myPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.myPanel1.Location = New System.Drawing.Point(0, 0)
        Me.myPanel1.Name = Localization3.ResourceLookup.GetString(48182)
        Me.myPanel1.Size = New System.Drawing.Size(437, 39)
        Me.myPanel1.TabIndex = 15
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
        Me.PngButton1.Location = New System.Drawing.Point(392, 0)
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
        Me.Label6.Size = New System.Drawing.Size(178, 16)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = Localization3.ResourceLookup.GetString(50054)
        '
        'MyPanel2
        '
        Me.MyPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.MyPanel2.Controls.Add(Me.Button2)
        Me.MyPanel2.Controls.Add(Me.Button1)
        Me.MyPanel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.MyPanel2.Location = New System.Drawing.Point(0, 254)
        Me.MyPanel2.Name = Localization3.ResourceLookup.GetString(5194)
        Me.MyPanel2.Size = New System.Drawing.Size(437, 50)
        Me.MyPanel2.TabIndex = 16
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
        'TextBox1
        '
        Me.TextBox1.ContextMenuStrip = Me.ContextMenuStrip2
        Me.TextBox1.Location = New System.Drawing.Point(115, 61)
        Me.TextBox1.Name = Localization3.ResourceLookup.GetString(8560)
        Me.TextBox1.Size = New System.Drawing.Size(285, 21)
        Me.TextBox1.TabIndex = 195
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(283, 98)
        Me.TextBox9.Name = Localization3.ResourceLookup.GetString(24002)
        Me.TextBox9.ShortcutsEnabled = False
        Me.TextBox9.Size = New System.Drawing.Size(117, 21)
        Me.TextBox9.TabIndex = 197
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(224, 102)
        Me.Label1.Name = Localization3.ResourceLookup.GetString(5440)
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 214
        Me.Label1.Text = Localization3.ResourceLookup.GetString(49812)
        '
        'TextBox6
        '
        Me.TextBox6.FormattingEnabled = True
        Me.TextBox6.Items.AddRange(New Object() {Localization3.ResourceLookup.GetString(13134), Localization3.ResourceLookup.GetString(12904)})
        Me.TextBox6.Location = New System.Drawing.Point(115, 136)
        Me.TextBox6.Name = Localization3.ResourceLookup.GetString(24302)
        Me.TextBox6.Size = New System.Drawing.Size(100, 20)
        Me.TextBox6.TabIndex = 198
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(115, 211)
        Me.TextBox8.Name = Localization3.ResourceLookup.GetString(24262)
        Me.TextBox8.ShortcutsEnabled = False
        Me.TextBox8.Size = New System.Drawing.Size(100, 21)
        Me.TextBox8.TabIndex = 202
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(40, 217)
        Me.Label8.Name = Localization3.ResourceLookup.GetString(7900)
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 213
        Me.Label8.Text = Localization3.ResourceLookup.GetString(49824)
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(115, 173)
        Me.TextBox7.Name = Localization3.ResourceLookup.GetString(24282)
        Me.TextBox7.ShortcutsEnabled = False
        Me.TextBox7.Size = New System.Drawing.Size(100, 21)
        Me.TextBox7.TabIndex = 200
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(40, 179)
        Me.Label2.Name = Localization3.ResourceLookup.GetString(5364)
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 212
        Me.Label2.Text = Localization3.ResourceLookup.GetString(49836)
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(40, 141)
        Me.Label10.Name = Localization3.ResourceLookup.GetString(7720)
        Me.Label10.Size = New System.Drawing.Size(41, 12)
        Me.Label10.TabIndex = 211
        Me.Label10.Text = Localization3.ResourceLookup.GetString(49848)
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(115, 98)
        Me.TextBox5.Name = Localization3.ResourceLookup.GetString(24022)
        Me.TextBox5.ShortcutsEnabled = False
        Me.TextBox5.Size = New System.Drawing.Size(100, 21)
        Me.TextBox5.TabIndex = 196
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(40, 103)
        Me.Label3.Name = Localization3.ResourceLookup.GetString(8058)
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 210
        Me.Label3.Text = Localization3.ResourceLookup.GetString(24738)
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(283, 173)
        Me.TextBox4.Name = Localization3.ResourceLookup.GetString(24322)
        Me.TextBox4.ShortcutsEnabled = False
        Me.TextBox4.Size = New System.Drawing.Size(117, 21)
        Me.TextBox4.TabIndex = 201
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(224, 178)
        Me.Label5.Name = Localization3.ResourceLookup.GetString(8004)
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 209
        Me.Label5.Text = Localization3.ResourceLookup.GetString(49936)
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(283, 135)
        Me.TextBox3.Name = Localization3.ResourceLookup.GetString(24342)
        Me.TextBox3.ShortcutsEnabled = False
        Me.TextBox3.Size = New System.Drawing.Size(117, 21)
        Me.TextBox3.TabIndex = 199
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(224, 141)
        Me.Label4.Name = Localization3.ResourceLookup.GetString(8042)
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 208
        Me.Label4.Text = Localization3.ResourceLookup.GetString(50026)
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.ForeColor = System.Drawing.Color.Blue
        Me.Label12.Location = New System.Drawing.Point(40, 66)
        Me.Label12.Name = Localization3.ResourceLookup.GetString(24422)
        Me.Label12.Size = New System.Drawing.Size(65, 12)
        Me.Label12.TabIndex = 207
        Me.Label12.Text = Localization3.ResourceLookup.GetString(47764)
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.ForeColor = System.Drawing.Color.White
        Me.Button2.Location = New System.Drawing.Point(215, 9)
        Me.Button2.Name = Localization3.ResourceLookup.GetString(7754)
        Me.Button2.Size = New System.Drawing.Size(95, 32)
        Me.Button2.TabIndex = 205
        Me.Button2.Text = Localization3.ResourceLookup.GetString(5240)
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(326, 9)
        Me.Button1.Name = Localization3.ResourceLookup.GetString(5222)
        Me.Button1.Size = New System.Drawing.Size(95, 32)
        Me.Button1.TabIndex = 206
        Me.Button1.Text = Localization3.ResourceLookup.GetString(48224)
        Me.Button1.UseVisualStyleBackColor = False
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(437, 304)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.TextBox9)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox6)
        Me.Controls.Add(Me.TextBox8)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TextBox7)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.MyPanel2)
        Me.Controls.Add(Me.myPanel1)
        Me.WindowBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = Localization3.ResourceLookup.GetString(50054)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = Localization3.ResourceLookup.GetString(50054)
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
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 剪切ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 复制ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 粘贴ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 全选ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 删除ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
End Class
End Namespace
