Namespace ar
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class MainForm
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
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
            Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
            Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
            Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
            Me.BackgroundWorker3 = New System.ComponentModel.BackgroundWorker()
            Me.Label5 = New System.Windows.Forms.Label()
            Me.Label4 = New System.Windows.Forms.Label()
            Me.Label3 = New System.Windows.Forms.Label()
            Me.Label2 = New System.Windows.Forms.Label()
            Me.Label1 = New System.Windows.Forms.Label()
            Me.MyPanel1 = New App.Controls.TrackingPanel()
            Me.SuspendLayout()
            '
            'Timer1
            '
            Me.Timer1.Interval = 500
            '
            'Label5
            '
            Me.Label5.AutoSize = True
            Me.Label5.BackColor = System.Drawing.Color.Transparent
            Me.Label5.ForeColor = System.Drawing.Color.MidnightBlue
            Me.Label5.Location = New System.Drawing.Point(245, 172)
            Me.Label5.Name = GetResourceString(8004)
            Me.Label5.Size = New System.Drawing.Size(167, 12)
            Me.Label5.TabIndex = 21
            Me.Label5.Text = GetResourceString(12678)
            '
            'Label4
            '
            Me.Label4.AutoSize = True
            Me.Label4.BackColor = System.Drawing.Color.Transparent
            Me.Label4.ForeColor = System.Drawing.Color.MidnightBlue
            Me.Label4.Location = New System.Drawing.Point(228, 148)
            Me.Label4.Name = GetResourceString(8042)
            Me.Label4.Size = New System.Drawing.Size(155, 12)
            Me.Label4.TabIndex = 20
            Me.Label4.Text = GetResourceString(13536)
            '
            'Label3
            '
            Me.Label3.AutoSize = True
            Me.Label3.BackColor = System.Drawing.Color.Transparent
            Me.Label3.ForeColor = System.Drawing.Color.White
            Me.Label3.Location = New System.Drawing.Point(233, 111)
            Me.Label3.Name = GetResourceString(8058)
            Me.Label3.Size = New System.Drawing.Size(83, 12)
            Me.Label3.TabIndex = 19
            Me.Label3.Text = GetResourceString(13574)
            '
            'Label2
            '
            Me.Label2.AutoSize = True
            Me.Label2.BackColor = System.Drawing.Color.Transparent
            Me.Label2.ForeColor = System.Drawing.Color.White
            Me.Label2.Location = New System.Drawing.Point(233, 82)
            Me.Label2.Name = GetResourceString(5364)
            Me.Label2.Size = New System.Drawing.Size(149, 12)
            Me.Label2.TabIndex = 18
            Me.Label2.Text = GetResourceString(13594)
            '
            'Label1
            '
            Me.Label1.AutoSize = True
            Me.Label1.BackColor = System.Drawing.Color.Transparent
            Me.Label1.Font = New System.Drawing.Font(GetResourceString(5214), 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.Label1.ForeColor = System.Drawing.Color.White
            Me.Label1.Location = New System.Drawing.Point(229, 40)
            Me.Label1.Name = GetResourceString(5440)
            Me.Label1.Size = New System.Drawing.Size(186, 21)
            Me.Label1.TabIndex = 17
            Me.Label1.Text = GetResourceString(13634)
            '
            'MyPanel1
            '
            Me.MyPanel1.BackColor = System.Drawing.Color.Transparent
            Me.MyPanel1.BackgroundImage = Localization2.LocalizedResources.ResourceBitmap39
            Me.MyPanel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
            Me.MyPanel1.Location = New System.Drawing.Point(43, 34)
            Me.MyPanel1.Name = GetResourceString(5248)
            Me.MyPanel1.Size = New System.Drawing.Size(160, 160)
            Me.MyPanel1.TabIndex = 22
            '
            'MainForm
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.BackgroundImage = Localization2.LocalizedResources.ResourceBitmap38
            Me.ClientSize = New System.Drawing.Size(447, 252)
            Me.Controls.Add(Me.MyPanel1)
            Me.Controls.Add(Me.Label5)
            Me.Controls.Add(Me.Label4)
            Me.Controls.Add(Me.Label3)
            Me.Controls.Add(Me.Label2)
            Me.Controls.Add(Me.Label1)
            Me.Icon = CType(resources.GetObject(GetResourceString(5476)), System.Drawing.Icon)
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = GetResourceString(13654)
            Me.ShowInTaskbar = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            Me.Text = GetResourceString(13654)
            Me.ResumeLayout(False)
            Me.PerformLayout()
        End Sub

        Friend WithEvents Label5 As System.Windows.Forms.Label
        Friend WithEvents Label4 As System.Windows.Forms.Label
        Friend WithEvents Label3 As System.Windows.Forms.Label
        Friend WithEvents Label2 As System.Windows.Forms.Label
        Friend WithEvents Label1 As System.Windows.Forms.Label
        Friend WithEvents Timer1 As System.Windows.Forms.Timer
        Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
        Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
        Friend WithEvents BackgroundWorker3 As System.ComponentModel.BackgroundWorker
        Friend WithEvents MyPanel1 As App.Controls.TrackingPanel
    End Class
End Namespace
