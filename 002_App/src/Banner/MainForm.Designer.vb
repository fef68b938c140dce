Namespace Banner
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
        Me.MyPanel1 = New Global.App.Controls.TrackingPanel()
        Me.PngButtonLable1 = New Global.App.Controls2.DraggableTile()
        Me.MyPanel2 = New Global.App.Controls.TrackingPanel()
        Me.PngButtonLable2 = New Global.App.Controls2.DraggableTile()
        Me.MyPanel1.SuspendLayout()
        Me.MyPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'MyPanel1
        '
        Me.MyPanel1.BackColor = System.Drawing.Color.Transparent
        Me.MyPanel1.Controls.Add(Me.PngButtonLable1)
        Me.MyPanel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.MyPanel1.Location = New System.Drawing.Point(0, 0)
        Me.MyPanel1.Name = Global.Localization3.ResourceLookup.GetString(5248)
        Me.MyPanel1.Size = New System.Drawing.Size(70, 90)
        Me.MyPanel1.TabIndex = 4
        '
        'PngButtonLable1
        '
        Me.PngButtonLable1.BackColor = System.Drawing.Color.Transparent
        Me.PngButtonLable1.BackgroundImage = Global.Localization2.LocalizedResources.ResourceBitmap23
        Me.PngButtonLable1.HoverImage = Global.Localization2.LocalizedResources.ResourceBitmap25
        Me.PngButtonLable1.Caption = Global.Localization3.ResourceLookup.GetString(8794)
        Me.PngButtonLable1.SecondaryImage = Global.Localization2.LocalizedResources.ResourceBitmap24
        Me.PngButtonLable1.Alpha = 255
        Me.PngButtonLable1.TextColor = System.Drawing.Color.Black
        Me.PngButtonLable1.PrimaryImage = Global.Localization2.LocalizedResources.ResourceBitmap23
        Me.PngButtonLable1.Location = New System.Drawing.Point(5, 5)
        Me.PngButtonLable1.Name = Global.Localization3.ResourceLookup.GetString(14940)
        Me.PngButtonLable1.Size = New System.Drawing.Size(60, 60)
        Me.PngButtonLable1.TabIndex = 0
        Me.PngButtonLable1.ItemHeight = 20
        '
        'MyPanel2
        '
        Me.MyPanel2.BackColor = System.Drawing.Color.Transparent
        Me.MyPanel2.Controls.Add(Me.PngButtonLable2)
        Me.MyPanel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.MyPanel2.Location = New System.Drawing.Point(70, 0)
        Me.MyPanel2.Name = Global.Localization3.ResourceLookup.GetString(5194)
        Me.MyPanel2.Size = New System.Drawing.Size(70, 90)
        Me.MyPanel2.TabIndex = 5
        '
        'PngButtonLable2
        '
        Me.PngButtonLable2.BackColor = System.Drawing.Color.Transparent
        Me.PngButtonLable2.BackgroundImage = Global.Localization2.LocalizedResources.ResourceBitmap23
        Me.PngButtonLable2.HoverImage = Global.Localization2.LocalizedResources.ResourceBitmap25
        Me.PngButtonLable2.Caption = Global.Localization3.ResourceLookup.GetString(14974)
        Me.PngButtonLable2.SecondaryImage = Global.Localization2.LocalizedResources.ResourceBitmap24
        Me.PngButtonLable2.Alpha = 255
        Me.PngButtonLable2.TextColor = System.Drawing.Color.Black
        Me.PngButtonLable2.PrimaryImage = Global.Localization2.LocalizedResources.ResourceBitmap23
        Me.PngButtonLable2.Location = New System.Drawing.Point(5, 5)
        Me.PngButtonLable2.Name = Global.Localization3.ResourceLookup.GetString(14986)
        Me.PngButtonLable2.Size = New System.Drawing.Size(60, 60)
        Me.PngButtonLable2.TabIndex = 0
        Me.PngButtonLable2.ItemHeight = 20
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(252, 252, 252)
        Me.ClientSize = New System.Drawing.Size(801, 90)
        Me.Controls.Add(Me.MyPanel2)
        Me.Controls.Add(Me.MyPanel1)
        Me.Name = Global.Localization3.ResourceLookup.GetString(15020)
        Me.Text = Global.Localization3.ResourceLookup.GetString(15028)
        Me.MyPanel1.ResumeLayout(False)
        Me.MyPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents MyPanel1 As Global.App.Controls.TrackingPanel
    Friend WithEvents PngButtonLable1 As Global.App.Controls2.DraggableTile
    Friend WithEvents MyPanel2 As Global.App.Controls.TrackingPanel
    Friend WithEvents PngButtonLable2 As Global.App.Controls2.DraggableTile
End Class
End Namespace
