Namespace Shell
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
        Me.MyPanel1 = New App.Controls.TrackingPanel()
        Me.PngButtonLable1 = New App.Controls2.DraggableTile()
        Me.MyPanel2 = New App.Controls.TrackingPanel()
        Me.PngButtonLable2 = New App.Controls2.DraggableTile()
        Me.MyPanel3 = New App.Controls.TrackingPanel()
        Me.PngButtonLable3 = New App.Controls2.DraggableTile()
        Me.MyPanel4 = New App.Controls.TrackingPanel()
        Me.PngButtonLable4 = New App.Controls2.DraggableTile()
        Me.MyPanel5 = New App.Controls.TrackingPanel()
        Me.PngButtonLable5 = New App.Controls2.DraggableTile()
        Me.MyPanel6 = New App.Controls.TrackingPanel()
        Me.PngButtonLable6 = New App.Controls2.DraggableTile()
        Me.MyPanel7 = New App.Controls.TrackingPanel()
        Me.PngButtonLable7 = New App.Controls2.DraggableTile()
        Me.MyPanel1.SuspendLayout()
        Me.MyPanel2.SuspendLayout()
        Me.MyPanel3.SuspendLayout()
        Me.MyPanel4.SuspendLayout()
        Me.MyPanel5.SuspendLayout()
        Me.MyPanel6.SuspendLayout()
        Me.MyPanel7.SuspendLayout()
        Me.SuspendLayout()
        '
        'MyPanel1
        '
        Me.MyPanel1.BackColor = System.Drawing.Color.Transparent
        Me.MyPanel1.Controls.Add(Me.PngButtonLable1)
        Me.MyPanel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.MyPanel1.Location = New System.Drawing.Point(0, 0)
        Me.MyPanel1.Name = Localization3.ResourceLookup.GetString(5248)
        Me.MyPanel1.Size = New System.Drawing.Size(70, 78)
        Me.MyPanel1.TabIndex = 5
        '
        'PngButtonLable1
        '
        Me.PngButtonLable1.BackColor = System.Drawing.Color.Transparent
        Me.PngButtonLable1.BackgroundImage = Localization2.LocalizedResources.ResourceBitmap23
        Me.PngButtonLable1.HoverImage = Localization2.LocalizedResources.ResourceBitmap25
        Me.PngButtonLable1.Caption = Localization3.ResourceLookup.GetString(60020)
        Me.PngButtonLable1.SecondaryImage = Localization2.LocalizedResources.ResourceBitmap24
        Me.PngButtonLable1.Alpha = 255
        Me.PngButtonLable1.TextColor = System.Drawing.Color.Black
        Me.PngButtonLable1.PrimaryImage = Localization2.LocalizedResources.ResourceBitmap23
        Me.PngButtonLable1.Location = New System.Drawing.Point(5, 5)
        Me.PngButtonLable1.Name = Localization3.ResourceLookup.GetString(14940)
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
        Me.MyPanel2.Name = Localization3.ResourceLookup.GetString(5194)
        Me.MyPanel2.Size = New System.Drawing.Size(70, 78)
        Me.MyPanel2.TabIndex = 6
        '
        'PngButtonLable2
        '
        Me.PngButtonLable2.BackColor = System.Drawing.Color.Transparent
        Me.PngButtonLable2.BackgroundImage = Localization2.LocalizedResources.ResourceBitmap23
        Me.PngButtonLable2.HoverImage = Localization2.LocalizedResources.ResourceBitmap25
        Me.PngButtonLable2.Caption = Localization3.ResourceLookup.GetString(9928)
        Me.PngButtonLable2.SecondaryImage = Localization2.LocalizedResources.ResourceBitmap24
        Me.PngButtonLable2.Alpha = 255
        Me.PngButtonLable2.TextColor = System.Drawing.Color.Black
        Me.PngButtonLable2.PrimaryImage = Localization2.LocalizedResources.ResourceBitmap23
        Me.PngButtonLable2.Location = New System.Drawing.Point(5, 5)
        Me.PngButtonLable2.Name = Localization3.ResourceLookup.GetString(14986)
        Me.PngButtonLable2.Size = New System.Drawing.Size(60, 60)
        Me.PngButtonLable2.TabIndex = 0
        Me.PngButtonLable2.ItemHeight = 20
        '
        'MyPanel3
        '
        Me.MyPanel3.BackColor = System.Drawing.Color.Transparent
        Me.MyPanel3.Controls.Add(Me.PngButtonLable3)
        Me.MyPanel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.MyPanel3.Location = New System.Drawing.Point(140, 0)
        Me.MyPanel3.Name = Localization3.ResourceLookup.GetString(5320)
        Me.MyPanel3.Size = New System.Drawing.Size(70, 78)
        Me.MyPanel3.TabIndex = 7
        '
        'PngButtonLable3
        '
        Me.PngButtonLable3.BackColor = System.Drawing.Color.Transparent
        Me.PngButtonLable3.BackgroundImage = Localization2.LocalizedResources.ResourceBitmap23
        Me.PngButtonLable3.HoverImage = Localization2.LocalizedResources.ResourceBitmap25
        Me.PngButtonLable3.Caption = Localization3.ResourceLookup.GetString(9970)
        Me.PngButtonLable3.SecondaryImage = Localization2.LocalizedResources.ResourceBitmap24
        Me.PngButtonLable3.Alpha = 255
        Me.PngButtonLable3.TextColor = System.Drawing.Color.Black
        Me.PngButtonLable3.PrimaryImage = Localization2.LocalizedResources.ResourceBitmap23
        Me.PngButtonLable3.Location = New System.Drawing.Point(5, 5)
        Me.PngButtonLable3.Name = Localization3.ResourceLookup.GetString(25688)
        Me.PngButtonLable3.Size = New System.Drawing.Size(60, 60)
        Me.PngButtonLable3.TabIndex = 0
        Me.PngButtonLable3.ItemHeight = 20
        '
        'MyPanel4
        '
        Me.MyPanel4.BackColor = System.Drawing.Color.Transparent
        Me.MyPanel4.Controls.Add(Me.PngButtonLable4)
        Me.MyPanel4.Dock = System.Windows.Forms.DockStyle.Left
        Me.MyPanel4.Location = New System.Drawing.Point(210, 0)
        Me.MyPanel4.Name = Localization3.ResourceLookup.GetString(5392)
        Me.MyPanel4.Size = New System.Drawing.Size(70, 78)
        Me.MyPanel4.TabIndex = 8
        '
        'PngButtonLable4
        '
        Me.PngButtonLable4.BackColor = System.Drawing.Color.Transparent
        Me.PngButtonLable4.BackgroundImage = Localization2.LocalizedResources.ResourceBitmap23
        Me.PngButtonLable4.HoverImage = Localization2.LocalizedResources.ResourceBitmap25
        Me.PngButtonLable4.Caption = Localization3.ResourceLookup.GetString(10010)
        Me.PngButtonLable4.SecondaryImage = Localization2.LocalizedResources.ResourceBitmap24
        Me.PngButtonLable4.Alpha = 255
        Me.PngButtonLable4.TextColor = System.Drawing.Color.Black
        Me.PngButtonLable4.PrimaryImage = Localization2.LocalizedResources.ResourceBitmap23
        Me.PngButtonLable4.Location = New System.Drawing.Point(5, 5)
        Me.PngButtonLable4.Name = Localization3.ResourceLookup.GetString(25654)
        Me.PngButtonLable4.Size = New System.Drawing.Size(60, 60)
        Me.PngButtonLable4.TabIndex = 0
        Me.PngButtonLable4.ItemHeight = 20
        '
        'MyPanel5
        '
        Me.MyPanel5.BackColor = System.Drawing.Color.Transparent
        Me.MyPanel5.Controls.Add(Me.PngButtonLable5)
        Me.MyPanel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.MyPanel5.Location = New System.Drawing.Point(280, 0)
        Me.MyPanel5.Name = Localization3.ResourceLookup.GetString(50078)
        Me.MyPanel5.Size = New System.Drawing.Size(70, 78)
        Me.MyPanel5.TabIndex = 9
        '
        'PngButtonLable5
        '
        Me.PngButtonLable5.BackColor = System.Drawing.Color.Transparent
        Me.PngButtonLable5.BackgroundImage = Localization2.LocalizedResources.ResourceBitmap23
        Me.PngButtonLable5.HoverImage = Localization2.LocalizedResources.ResourceBitmap25
        Me.PngButtonLable5.Caption = Localization3.ResourceLookup.GetString(10046)
        Me.PngButtonLable5.SecondaryImage = Localization2.LocalizedResources.ResourceBitmap24
        Me.PngButtonLable5.Alpha = 255
        Me.PngButtonLable5.TextColor = System.Drawing.Color.Black
        Me.PngButtonLable5.PrimaryImage = Localization2.LocalizedResources.ResourceBitmap23
        Me.PngButtonLable5.Location = New System.Drawing.Point(5, 5)
        Me.PngButtonLable5.Name = Localization3.ResourceLookup.GetString(50098)
        Me.PngButtonLable5.Size = New System.Drawing.Size(60, 60)
        Me.PngButtonLable5.TabIndex = 0
        Me.PngButtonLable5.ItemHeight = 20
        '
        'MyPanel6
        '
        Me.MyPanel6.BackColor = System.Drawing.Color.Transparent
        Me.MyPanel6.Controls.Add(Me.PngButtonLable6)
        Me.MyPanel6.Dock = System.Windows.Forms.DockStyle.Left
        Me.MyPanel6.Location = New System.Drawing.Point(350, 0)
        Me.MyPanel6.Name = Localization3.ResourceLookup.GetString(50132)
        Me.MyPanel6.Size = New System.Drawing.Size(70, 78)
        Me.MyPanel6.TabIndex = 10
        '
        'PngButtonLable6
        '
        Me.PngButtonLable6.BackColor = System.Drawing.Color.Transparent
        Me.PngButtonLable6.BackgroundImage = Localization2.LocalizedResources.ResourceBitmap23
        Me.PngButtonLable6.HoverImage = Localization2.LocalizedResources.ResourceBitmap25
        Me.PngButtonLable6.Caption = Localization3.ResourceLookup.GetString(60032)
        Me.PngButtonLable6.SecondaryImage = Localization2.LocalizedResources.ResourceBitmap24
        Me.PngButtonLable6.Alpha = 255
        Me.PngButtonLable6.TextColor = System.Drawing.Color.Black
        Me.PngButtonLable6.PrimaryImage = Localization2.LocalizedResources.ResourceBitmap23
        Me.PngButtonLable6.Location = New System.Drawing.Point(5, 5)
        Me.PngButtonLable6.Name = Localization3.ResourceLookup.GetString(50152)
        Me.PngButtonLable6.Size = New System.Drawing.Size(60, 60)
        Me.PngButtonLable6.TabIndex = 0
        Me.PngButtonLable6.ItemHeight = 20
        '
        'MyPanel7
        '
        Me.MyPanel7.BackColor = System.Drawing.Color.Transparent
        Me.MyPanel7.Controls.Add(Me.PngButtonLable7)
        Me.MyPanel7.Dock = System.Windows.Forms.DockStyle.Left
        Me.MyPanel7.Location = New System.Drawing.Point(420, 0)
        Me.MyPanel7.Name = Localization3.ResourceLookup.GetString(50186)
        Me.MyPanel7.Size = New System.Drawing.Size(70, 78)
        Me.MyPanel7.TabIndex = 11
        '
        'PngButtonLable7
        '
        Me.PngButtonLable7.BackColor = System.Drawing.Color.Transparent
        Me.PngButtonLable7.BackgroundImage = Localization2.LocalizedResources.ResourceBitmap23
        Me.PngButtonLable7.HoverImage = Localization2.LocalizedResources.ResourceBitmap25
        Me.PngButtonLable7.Caption = Localization3.ResourceLookup.GetString(10122)
        Me.PngButtonLable7.SecondaryImage = Localization2.LocalizedResources.ResourceBitmap24
        Me.PngButtonLable7.Alpha = 255
        Me.PngButtonLable7.TextColor = System.Drawing.Color.Black
        Me.PngButtonLable7.PrimaryImage = Localization2.LocalizedResources.ResourceBitmap23
        Me.PngButtonLable7.Location = New System.Drawing.Point(5, 5)
        Me.PngButtonLable7.Name = Localization3.ResourceLookup.GetString(50218)
        Me.PngButtonLable7.Size = New System.Drawing.Size(60, 60)
        Me.PngButtonLable7.TabIndex = 0
        Me.PngButtonLable7.ItemHeight = 20
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(252, 252, 252)
        Me.ClientSize = New System.Drawing.Size(698, 78)
        Me.Controls.Add(Me.MyPanel7)
        Me.Controls.Add(Me.MyPanel6)
        Me.Controls.Add(Me.MyPanel5)
        Me.Controls.Add(Me.MyPanel4)
        Me.Controls.Add(Me.MyPanel3)
        Me.Controls.Add(Me.MyPanel2)
        Me.Controls.Add(Me.MyPanel1)
        Me.Name = Localization3.ResourceLookup.GetString(60008)
        Me.Text = Localization3.ResourceLookup.GetString(60008)
        Me.MyPanel1.ResumeLayout(False)
        Me.MyPanel2.ResumeLayout(False)
        Me.MyPanel3.ResumeLayout(False)
        Me.MyPanel4.ResumeLayout(False)
        Me.MyPanel5.ResumeLayout(False)
        Me.MyPanel6.ResumeLayout(False)
        Me.MyPanel7.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents MyPanel1 As App.Controls.TrackingPanel
    Friend WithEvents PngButtonLable1 As App.Controls2.DraggableTile
    Friend WithEvents MyPanel2 As App.Controls.TrackingPanel
    Friend WithEvents PngButtonLable2 As App.Controls2.DraggableTile
    Friend WithEvents MyPanel3 As App.Controls.TrackingPanel
    Friend WithEvents PngButtonLable3 As App.Controls2.DraggableTile
    Friend WithEvents MyPanel4 As App.Controls.TrackingPanel
    Friend WithEvents PngButtonLable4 As App.Controls2.DraggableTile
    Friend WithEvents MyPanel5 As App.Controls.TrackingPanel
    Friend WithEvents PngButtonLable5 As App.Controls2.DraggableTile
    Friend WithEvents MyPanel6 As App.Controls.TrackingPanel
    Friend WithEvents PngButtonLable6 As App.Controls2.DraggableTile
    Friend WithEvents MyPanel7 As App.Controls.TrackingPanel
    Friend WithEvents PngButtonLable7 As App.Controls2.DraggableTile
End Class
End Namespace
