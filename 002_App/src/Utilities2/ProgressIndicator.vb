Namespace Utilities2
    ''' <summary>
    ''' Progress panel shown over a form while a worker runs: a caption (ProgressText), a message
    ''' (Text) and, once SetRange has given a total, a bar for Value of that total.
    ''' </summary>
    Public Class ProgressIndicator
        Inherits UserControl

        Private _value As Long
        Private _total As Long
        Private _progressText As String = ""

        Public Sub New()
            Me.DoubleBuffered = True
        End Sub

        Public Property Value() As Long
            Get
                Return _value
            End Get
            Set(ByVal value As Long)
                _value = value
                Me.Invalidate()
            End Set
        End Property

        Public Property ProgressText() As String
            Get
                Return _progressText
            End Get
            Set(ByVal value As String)
                _progressText = If(value, "")
                Me.Invalidate()
            End Set
        End Property

        Public Sub SetRange(ByVal current As Long, ByVal total As Long)
            _total = total
            Me.Value = current
        End Sub

        ''' <summary>
        ''' Puts the indicator on the owner form (when it has no parent yet), centred and on top.
        ''' </summary>
        Public Sub InitProgress(ByVal owner As Form)
            If Me.Parent Is Nothing Then
                owner.Controls.Add(Me)
            End If
            Me.Location = New Point((Me.Parent.ClientSize.Width - Me.Width) \ 2, (Me.Parent.ClientSize.Height - Me.Height) \ 2)
            Me.BringToFront()
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            Me.Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim area As Rectangle = Me.ClientRectangle
            area.Inflate(-12, -10)
            Dim flags As TextFormatFlags = TextFormatFlags.HorizontalCenter Or TextFormatFlags.WordBreak Or TextFormatFlags.EndEllipsis
            TextRenderer.DrawText(e.Graphics, _progressText, Me.Font, New Rectangle(area.Left, area.Top, area.Width, area.Height \ 3), Me.ForeColor, flags)
            TextRenderer.DrawText(e.Graphics, Me.Text, Me.Font, New Rectangle(area.Left, area.Top + area.Height \ 3, area.Width, area.Height \ 3), Me.ForeColor, flags)
            If _total > 0 Then
                Dim bar As New Rectangle(area.Left, area.Bottom - 14, area.Width, 14)
                Dim filled As Long = Math.Max(0L, Math.Min(_value, _total))
                e.Graphics.FillRectangle(SystemBrushes.Highlight, bar.Left, bar.Top, CInt(bar.Width * filled \ _total), bar.Height)
                e.Graphics.DrawRectangle(SystemPens.ControlDark, bar)
            End If
        End Sub
    End Class
End Namespace
