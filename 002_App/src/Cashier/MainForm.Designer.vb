Namespace Cashier
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Control переопределяет метод dispose для очистки списка компонентов.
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

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MyPanel1 = New App.Controls.TrackingPanel()
        Me.PngButtonLable1 = New App.Controls2.DraggableTile()
        Me.MyPanel2 = New App.Controls.TrackingPanel()
        Me.PngButtonLable2 = New App.Controls2.DraggableTile()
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
        Me.MyPanel1.Name = Localization3.ResourceLookup.GetString(5248)
        Me.MyPanel1.Size = New System.Drawing.Size(70, 96)
        Me.MyPanel1.TabIndex = 6
        '
        'PngButtonLable1
        '
        Me.PngButtonLable1.BackColor = System.Drawing.Color.Transparent
        Me.PngButtonLable1.BackgroundImage = Localization2.LocalizedResources.ResourceBitmap23
        Me.PngButtonLable1.HoverImage = Localization2.LocalizedResources.ResourceBitmap25
        Me.PngButtonLable1.Caption = Localization3.ResourceLookup.GetString(36340)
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
        Me.MyPanel2.Size = New System.Drawing.Size(70, 96)
        Me.MyPanel2.TabIndex = 7
        '
        'PngButtonLable2
        '
        Me.PngButtonLable2.BackColor = System.Drawing.Color.Transparent
        Me.PngButtonLable2.BackgroundImage = Localization2.LocalizedResources.ResourceBitmap23
        Me.PngButtonLable2.HoverImage = Localization2.LocalizedResources.ResourceBitmap25
        Me.PngButtonLable2.Caption = Localization3.ResourceLookup.GetString(36274)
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
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(889, 96)
        Me.Controls.Add(Me.MyPanel2)
        Me.Controls.Add(Me.MyPanel1)
        Me.Name = Localization3.ResourceLookup.GetString(12082)
        Me.Text = Localization3.ResourceLookup.GetString(12082)
        Me.MyPanel1.ResumeLayout(False)
        Me.MyPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents MyPanel1 As App.Controls.TrackingPanel
    Friend WithEvents PngButtonLable1 As App.Controls2.DraggableTile
    Friend WithEvents MyPanel2 As App.Controls.TrackingPanel
    Friend WithEvents PngButtonLable2 As App.Controls2.DraggableTile
End Class
End Namespace
