Namespace App.Designer.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.MyPanel3 = New Global.App.Controls.TrackingPanel()
        Me.PngButtonLable3 = New Global.App.Controls2.DraggableTile()
        Me.MyPanel2 = New Global.App.Controls.TrackingPanel()
        Me.PngButtonLable2 = New Global.App.Controls2.DraggableTile()
        Me.MyPanel1 = New Global.App.Controls.TrackingPanel()
        Me.PngButtonLable1 = New Global.App.Controls2.DraggableTile()
        Me.MyPanel3.SuspendLayout()
        Me.MyPanel2.SuspendLayout()
        Me.MyPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MyPanel3
        '
        Me.MyPanel3.BackColor = System.Drawing.Color.Transparent
        Me.MyPanel3.Controls.Add(Me.PngButtonLable3)
        Me.MyPanel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.MyPanel3.Location = New System.Drawing.Point(140, 0)
        Me.MyPanel3.Name = "MyPanel3"
        Me.MyPanel3.Size = New System.Drawing.Size(70, 82)
        Me.MyPanel3.TabIndex = 2
        '
        'PngButtonLable3
        '
        Me.PngButtonLable3.BackColor = System.Drawing.Color.Transparent
        Me.PngButtonLable3.BackgroundImage = CType(resources.GetObject("PngButtonLable3.BackgroundImage"), System.Drawing.Image)
        Me.PngButtonLable3.HoverImage = CType(resources.GetObject("PngButtonLable3.HoverImage"), System.Drawing.Image)
        Me.PngButtonLable3.Caption = "广域网"
        Me.PngButtonLable3.SecondaryImage = CType(resources.GetObject("PngButtonLable3.SecondaryImage"), System.Drawing.Image)
        Me.PngButtonLable3.Alpha = 255
        Me.PngButtonLable3.TextColor = System.Drawing.Color.Black
        Me.PngButtonLable3.PrimaryImage = CType(resources.GetObject("PngButtonLable3.PrimaryImage"), System.Drawing.Image)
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
        Me.MyPanel2.Size = New System.Drawing.Size(70, 82)
        Me.MyPanel2.TabIndex = 1
        '
        'PngButtonLable2
        '
        Me.PngButtonLable2.BackColor = System.Drawing.Color.Transparent
        Me.PngButtonLable2.BackgroundImage = CType(resources.GetObject("PngButtonLable2.BackgroundImage"), System.Drawing.Image)
        Me.PngButtonLable2.HoverImage = CType(resources.GetObject("PngButtonLable2.HoverImage"), System.Drawing.Image)
        Me.PngButtonLable2.Caption = "局域网"
        Me.PngButtonLable2.SecondaryImage = CType(resources.GetObject("PngButtonLable2.SecondaryImage"), System.Drawing.Image)
        Me.PngButtonLable2.Alpha = 255
        Me.PngButtonLable2.TextColor = System.Drawing.Color.Black
        Me.PngButtonLable2.PrimaryImage = CType(resources.GetObject("PngButtonLable2.PrimaryImage"), System.Drawing.Image)
        Me.PngButtonLable2.Location = New System.Drawing.Point(5, 5)
        Me.PngButtonLable2.Name = "PngButtonLable2"
        Me.PngButtonLable2.Size = New System.Drawing.Size(60, 60)
        Me.PngButtonLable2.TabIndex = 1
        Me.PngButtonLable2.ItemHeight = 20
        '
        'MyPanel1
        '
        Me.MyPanel1.BackColor = System.Drawing.Color.Transparent
        Me.MyPanel1.Controls.Add(Me.PngButtonLable1)
        Me.MyPanel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.MyPanel1.Location = New System.Drawing.Point(0, 0)
        Me.MyPanel1.Name = "MyPanel1"
        Me.MyPanel1.Size = New System.Drawing.Size(70, 82)
        Me.MyPanel1.TabIndex = 0
        '
        'PngButtonLable1
        '
        Me.PngButtonLable1.BackColor = System.Drawing.Color.Transparent
        Me.PngButtonLable1.BackgroundImage = CType(resources.GetObject("PngButtonLable1.BackgroundImage"), System.Drawing.Image)
        Me.PngButtonLable1.HoverImage = CType(resources.GetObject("PngButtonLable1.HoverImage"), System.Drawing.Image)
        Me.PngButtonLable1.Caption = "单机版"
        Me.PngButtonLable1.SecondaryImage = CType(resources.GetObject("PngButtonLable1.SecondaryImage"), System.Drawing.Image)
        Me.PngButtonLable1.Alpha = 255
        Me.PngButtonLable1.TextColor = System.Drawing.Color.Black
        Me.PngButtonLable1.PrimaryImage = CType(resources.GetObject("PngButtonLable1.PrimaryImage"), System.Drawing.Image)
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
        Me.ClientSize = New System.Drawing.Size(999, 82)
        Me.Controls.Add(Me.MyPanel3)
        Me.Controls.Add(Me.MyPanel2)
        Me.Controls.Add(Me.MyPanel1)
        Me.Name = "MainForm"
        Me.Text = "控制台"
        Me.MyPanel3.ResumeLayout(False)
        Me.MyPanel2.ResumeLayout(False)
        Me.MyPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents MyPanel1 As Global.App.Controls.TrackingPanel
    Friend WithEvents MyPanel2 As Global.App.Controls.TrackingPanel
    Friend WithEvents PngButtonLable1 As Global.App.Controls2.DraggableTile
    Friend WithEvents PngButtonLable2 As Global.App.Controls2.DraggableTile
    Friend WithEvents MyPanel3 As Global.App.Controls.TrackingPanel
    Friend WithEvents PngButtonLable3 As Global.App.Controls2.DraggableTile
End Class
End Namespace
