Namespace DialogLauncher
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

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

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MyPanel4 = New Global.App.Controls.TrackingPanel()
        Me.PngButtonLable4 = New Global.App.Controls2.DraggableTile()
        Me.MyPanel3 = New Global.App.Controls.TrackingPanel()
        Me.PngButtonLable3 = New Global.App.Controls2.DraggableTile()
        Me.MyPanel2 = New Global.App.Controls.TrackingPanel()
        Me.PngButtonLable2 = New Global.App.Controls2.DraggableTile()
        Me.MyPanel1 = New Global.App.Controls.TrackingPanel()
        Me.PngButtonLable1 = New Global.App.Controls2.DraggableTile()
        Me.MyPanel4.SuspendLayout()
        Me.MyPanel3.SuspendLayout()
        Me.MyPanel2.SuspendLayout()
        Me.MyPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MyPanel4
        '
        Me.MyPanel4.BackColor = System.Drawing.Color.Transparent
        Me.MyPanel4.Controls.Add(Me.PngButtonLable4)
        Me.MyPanel4.Dock = System.Windows.Forms.DockStyle.Left
        Me.MyPanel4.Location = New System.Drawing.Point(210, 0)
        Me.MyPanel4.Name = "MyPanel4"
        Me.MyPanel4.Size = New System.Drawing.Size(70, 87)
        Me.MyPanel4.TabIndex = 5
        '
        'PngButtonLable4
        '
        Me.PngButtonLable4.BackColor = System.Drawing.Color.Transparent
        Me.PngButtonLable4.BackgroundImage = Global.Localization2.LocalizedResources.ResourceBitmap23
        Me.PngButtonLable4.HoverImage = Global.Localization2.LocalizedResources.ResourceBitmap25
        Me.PngButtonLable4.Caption = "赦罚"
        Me.PngButtonLable4.SecondaryImage = Global.Localization2.LocalizedResources.ResourceBitmap24
        Me.PngButtonLable4.Alpha = 255
        Me.PngButtonLable4.TextColor = System.Drawing.Color.Black
        Me.PngButtonLable4.PrimaryImage = Global.Localization2.LocalizedResources.ResourceBitmap23
        Me.PngButtonLable4.Location = New System.Drawing.Point(5, 5)
        Me.PngButtonLable4.Name = "PngButtonLable4"
        Me.PngButtonLable4.Size = New System.Drawing.Size(60, 60)
        Me.PngButtonLable4.TabIndex = 0
        Me.PngButtonLable4.ItemHeight = 20
        '
        'MyPanel3
        '
        Me.MyPanel3.BackColor = System.Drawing.Color.Transparent
        Me.MyPanel3.Controls.Add(Me.PngButtonLable3)
        Me.MyPanel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.MyPanel3.Location = New System.Drawing.Point(140, 0)
        Me.MyPanel3.Name = "MyPanel3"
        Me.MyPanel3.Size = New System.Drawing.Size(70, 87)
        Me.MyPanel3.TabIndex = 4
        '
        'PngButtonLable3
        '
        Me.PngButtonLable3.BackColor = System.Drawing.Color.Transparent
        Me.PngButtonLable3.BackgroundImage = Global.Localization2.LocalizedResources.ResourceBitmap23
        Me.PngButtonLable3.HoverImage = Global.Localization2.LocalizedResources.ResourceBitmap25
        Me.PngButtonLable3.Caption = "出差"
        Me.PngButtonLable3.SecondaryImage = Global.Localization2.LocalizedResources.ResourceBitmap24
        Me.PngButtonLable3.Alpha = 255
        Me.PngButtonLable3.TextColor = System.Drawing.Color.Black
        Me.PngButtonLable3.PrimaryImage = Global.Localization2.LocalizedResources.ResourceBitmap23
        Me.PngButtonLable3.Location = New System.Drawing.Point(5, 5)
        Me.PngButtonLable3.Name = "PngButtonLable3"
        Me.PngButtonLable3.Size = New System.Drawing.Size(60, 60)
        Me.PngButtonLable3.TabIndex = 0
        Me.PngButtonLable3.ItemHeight = 20
        '
        'MyPanel2
        '
        Me.MyPanel2.BackColor = System.Drawing.Color.Transparent
        Me.MyPanel2.Controls.Add(Me.PngButtonLable2)
        Me.MyPanel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.MyPanel2.Location = New System.Drawing.Point(70, 0)
        Me.MyPanel2.Name = "MyPanel2"
        Me.MyPanel2.Size = New System.Drawing.Size(70, 87)
        Me.MyPanel2.TabIndex = 3
        '
        'PngButtonLable2
        '
        Me.PngButtonLable2.BackColor = System.Drawing.Color.Transparent
        Me.PngButtonLable2.BackgroundImage = Global.Localization2.LocalizedResources.ResourceBitmap23
        Me.PngButtonLable2.HoverImage = Global.Localization2.LocalizedResources.ResourceBitmap25
        Me.PngButtonLable2.Caption = "进销存"
        Me.PngButtonLable2.SecondaryImage = Global.Localization2.LocalizedResources.ResourceBitmap24
        Me.PngButtonLable2.Alpha = 255
        Me.PngButtonLable2.TextColor = System.Drawing.Color.Black
        Me.PngButtonLable2.PrimaryImage = Global.Localization2.LocalizedResources.ResourceBitmap23
        Me.PngButtonLable2.Location = New System.Drawing.Point(5, 5)
        Me.PngButtonLable2.Name = "PngButtonLable2"
        Me.PngButtonLable2.Size = New System.Drawing.Size(60, 60)
        Me.PngButtonLable2.TabIndex = 0
        Me.PngButtonLable2.ItemHeight = 20
        '
        'MyPanel1
        '
        Me.MyPanel1.BackColor = System.Drawing.Color.Transparent
        Me.MyPanel1.Controls.Add(Me.PngButtonLable1)
        Me.MyPanel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.MyPanel1.Location = New System.Drawing.Point(0, 0)
        Me.MyPanel1.Name = "MyPanel1"
        Me.MyPanel1.Size = New System.Drawing.Size(70, 87)
        Me.MyPanel1.TabIndex = 2
        '
        'PngButtonLable1
        '
        Me.PngButtonLable1.BackColor = System.Drawing.Color.Transparent
        Me.PngButtonLable1.BackgroundImage = Global.Localization2.LocalizedResources.ResourceBitmap23
        Me.PngButtonLable1.HoverImage = Global.Localization2.LocalizedResources.ResourceBitmap25
        Me.PngButtonLable1.Caption = "快递出账易"
        Me.PngButtonLable1.SecondaryImage = Global.Localization2.LocalizedResources.ResourceBitmap24
        Me.PngButtonLable1.Alpha = 255
        Me.PngButtonLable1.TextColor = System.Drawing.Color.Black
        Me.PngButtonLable1.PrimaryImage = Global.Localization2.LocalizedResources.ResourceBitmap23
        Me.PngButtonLable1.Location = New System.Drawing.Point(5, 5)
        Me.PngButtonLable1.Name = "PngButtonLable1"
        Me.PngButtonLable1.Size = New System.Drawing.Size(60, 60)
        Me.PngButtonLable1.TabIndex = 0
        Me.PngButtonLable1.ItemHeight = 20
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(706, 87)
        Me.Controls.Add(Me.MyPanel4)
        Me.Controls.Add(Me.MyPanel3)
        Me.Controls.Add(Me.MyPanel2)
        Me.Controls.Add(Me.MyPanel1)
        Me.Name = "单据处理"
        Me.Text = "单据处理"
        Me.MyPanel4.ResumeLayout(False)
        Me.MyPanel3.ResumeLayout(False)
        Me.MyPanel2.ResumeLayout(False)
        Me.MyPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MyPanel1 As Global.App.Controls.TrackingPanel
    Friend WithEvents PngButtonLable1 As Global.App.Controls2.DraggableTile
    Friend WithEvents MyPanel2 As Global.App.Controls.TrackingPanel
    Friend WithEvents PngButtonLable2 As Global.App.Controls2.DraggableTile
    Friend WithEvents MyPanel3 As Global.App.Controls.TrackingPanel
    Friend WithEvents PngButtonLable3 As Global.App.Controls2.DraggableTile
    Friend WithEvents MyPanel4 As Global.App.Controls.TrackingPanel
    Friend WithEvents PngButtonLable4 As Global.App.Controls2.DraggableTile
End Class
End Namespace
