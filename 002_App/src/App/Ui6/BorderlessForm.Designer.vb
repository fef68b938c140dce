Namespace App.Ui6
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BorderlessForm
    Inherits Global.App.Forms9.SkinForm

    'Form 重写 Dispose，以清理组件列表。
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
        Me.MyPanel2 = New Global.App.Controls.TrackingPanel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.MyPanel3 = New Global.App.Controls.TrackingPanel()
        Me.MyTextBox3 = New Global.TextControls.ContextTextBox()
        Me.MyTextBox2 = New Global.TextControls.ContextTextBox()
        Me.MyTextBox1 = New Global.TextControls.ContextTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MyPanel1 = New Global.App.Controls.TrackingPanel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PngButton1 = New Global.Buttons.PngButton()
        Me.MyPanel2.SuspendLayout()
        Me.MyPanel3.SuspendLayout()
        Me.MyPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MyPanel2
        '
        Me.MyPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.MyPanel2.Controls.Add(Me.Button2)
        Me.MyPanel2.Controls.Add(Me.Button1)
        Me.MyPanel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.MyPanel2.Location = New System.Drawing.Point(0, 244)
        Me.MyPanel2.Name = Global.Localization3.ResourceLookup.GetString(5194)
        Me.MyPanel2.Size = New System.Drawing.Size(382, 53)
        Me.MyPanel2.TabIndex = 1
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.ForeColor = System.Drawing.Color.White
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(198, 10)
        Me.Button2.Name = Global.Localization3.ResourceLookup.GetString(7754)
        Me.Button2.Size = New System.Drawing.Size(93, 33)
        Me.Button2.TabIndex = 6
        Me.Button2.Text = Global.Localization3.ResourceLookup.GetString(5240)
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(92, 10)
        Me.Button1.Name = Global.Localization3.ResourceLookup.GetString(5222)
        Me.Button1.Size = New System.Drawing.Size(93, 33)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = Global.Localization3.ResourceLookup.GetString(71750)
        Me.Button1.UseVisualStyleBackColor = False
        '
        'MyPanel3
        '
        Me.MyPanel3.Controls.Add(Me.MyTextBox3)
        Me.MyPanel3.Controls.Add(Me.MyTextBox2)
        Me.MyPanel3.Controls.Add(Me.MyTextBox1)
        Me.MyPanel3.Controls.Add(Me.Label3)
        Me.MyPanel3.Controls.Add(Me.Label2)
        Me.MyPanel3.Controls.Add(Me.Label1)
        Me.MyPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyPanel3.Location = New System.Drawing.Point(0, 69)
        Me.MyPanel3.Name = Global.Localization3.ResourceLookup.GetString(5320)
        Me.MyPanel3.Size = New System.Drawing.Size(382, 175)
        Me.MyPanel3.TabIndex = 2
        '
        'MyTextBox3
        '
        Me.MyTextBox3.Location = New System.Drawing.Point(156, 115)
        Me.MyTextBox3.MaxLength = 20
        Me.MyTextBox3.Name = Global.Localization3.ResourceLookup.GetString(27938)
        Me.MyTextBox3.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.MyTextBox3.HintText = ""
        Me.MyTextBox3.ShowContextMenu = True
        Me.MyTextBox3.Size = New System.Drawing.Size(144, 21)
        Me.MyTextBox3.TabIndex = 14
        '
        'MyTextBox2
        '
        Me.MyTextBox2.Location = New System.Drawing.Point(156, 75)
        Me.MyTextBox2.MaxLength = 20
        Me.MyTextBox2.Name = Global.Localization3.ResourceLookup.GetString(27962)
        Me.MyTextBox2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.MyTextBox2.HintText = ""
        Me.MyTextBox2.ShowContextMenu = True
        Me.MyTextBox2.Size = New System.Drawing.Size(144, 21)
        Me.MyTextBox2.TabIndex = 13
        '
        'MyTextBox1
        '
        Me.MyTextBox1.Location = New System.Drawing.Point(156, 35)
        Me.MyTextBox1.MaxLength = 20
        Me.MyTextBox1.Name = Global.Localization3.ResourceLookup.GetString(5340)
        Me.MyTextBox1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.MyTextBox1.HintText = ""
        Me.MyTextBox1.ShowContextMenu = True
        Me.MyTextBox1.Size = New System.Drawing.Size(144, 21)
        Me.MyTextBox1.TabIndex = 12
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(76, 39)
        Me.Label3.Name = Global.Localization3.ResourceLookup.GetString(8058)
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = Global.Localization3.ResourceLookup.GetString(71758)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(76, 119)
        Me.Label2.Name = Global.Localization3.ResourceLookup.GetString(5364)
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = Global.Localization3.ResourceLookup.GetString(71770)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(76, 80)
        Me.Label1.Name = Global.Localization3.ResourceLookup.GetString(5440)
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = Global.Localization3.ResourceLookup.GetString(71784)
        '
        'MyPanel1
        '
        Me.MyPanel1.BackgroundImage = Global.Localization2.LocalizedResources.Background2
        Me.MyPanel1.Controls.Add(Me.Label6)
        Me.MyPanel1.Controls.Add(Me.PngButton1)
        Me.MyPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MyPanel1.Location = New System.Drawing.Point(0, 0)
        Me.MyPanel1.Name = Global.Localization3.ResourceLookup.GetString(5248)
        Me.MyPanel1.Size = New System.Drawing.Size(382, 69)
        Me.MyPanel1.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font(CStr(Global.Localization3.ResourceLookup.GetString(5214)), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(7, 8)
        Me.Label6.Name = Global.Localization3.ResourceLookup.GetString(5268)
        Me.Label6.Size = New System.Drawing.Size(110, 16)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = Global.Localization3.ResourceLookup.GetString(71798)
        '
        'PngButton1
        '
        Me.PngButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PngButton1.BackColor = System.Drawing.Color.Transparent
        Me.PngButton1.BackgroundImage = Global.Localization2.LocalizedResources.ResourceBitmap17
        Me.PngButton1.buttonDownImage = Global.Localization2.LocalizedResources.ResourceBitmap19
        Me.PngButton1.buttonText = ""
        Me.PngButton1.buttonEnterImage = Global.Localization2.LocalizedResources.ResourceBitmap18
        Me.PngButton1.buttonTransparent = 255
        Me.PngButton1.buttonBackColor = System.Drawing.Color.White
        Me.PngButton1.buttonNormalImage = Global.Localization2.LocalizedResources.ResourceBitmap17
        Me.PngButton1.Location = New System.Drawing.Point(337, 0)
        Me.PngButton1.Name = Global.Localization3.ResourceLookup.GetString(5296)
        Me.PngButton1.Size = New System.Drawing.Size(45, 30)
        Me.PngButton1.TabIndex = 1
        '
        'BorderlessForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(382, 297)
        Me.Controls.Add(Me.MyPanel3)
        Me.Controls.Add(Me.MyPanel2)
        Me.Controls.Add(Me.MyPanel1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = Global.Localization3.ResourceLookup.GetString(71798)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = Global.Localization3.ResourceLookup.GetString(71798)
        Me.MyPanel2.ResumeLayout(False)
        Me.MyPanel3.ResumeLayout(False)
        Me.MyPanel3.PerformLayout()
        Me.MyPanel1.ResumeLayout(False)
        Me.MyPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents MyPanel1 As Global.App.Controls.TrackingPanel
    Friend WithEvents MyPanel2 As Global.App.Controls.TrackingPanel
    Friend WithEvents MyPanel3 As Global.App.Controls.TrackingPanel
    Friend WithEvents PngButton1 As Global.Buttons.PngButton
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents MyTextBox3 As Global.TextControls.ContextTextBox
    Friend WithEvents MyTextBox2 As Global.TextControls.ContextTextBox
    Friend WithEvents MyTextBox1 As Global.TextControls.ContextTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
End Namespace
