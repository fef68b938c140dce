Namespace App.Forms9
    ''' <summary>
    ''' Borderless form base. The window has no system frame; WindowBorderStyle chooses the frame
    ''' the form draws itself (None or a one-pixel line), and CanMove lets a press on the form's
    ''' own surface drag the window.
    ''' </summary>
    Public Class SkinForm
        Inherits Form

        Private _windowBorderStyle As FormBorderStyle = FormBorderStyle.None
        Private _canMove As Boolean = True
        Private _dragOffset As Point
        Private _dragging As Boolean

        Public Sub New()
            MyBase.FormBorderStyle = FormBorderStyle.None
            Me.SetStyle(ControlStyles.ResizeRedraw, True)
        End Sub

        Public Property WindowBorderStyle() As FormBorderStyle
            Get
                Return _windowBorderStyle
            End Get
            Set(ByVal value As FormBorderStyle)
                _windowBorderStyle = value
                ' The drawn line sits in the padding, so docked children leave it visible.
                If value = FormBorderStyle.None Then
                    Me.Padding = New Padding(0)
                Else
                    Me.Padding = New Padding(1)
                End If
                Me.Invalidate()
            End Set
        End Property

        Public Property CanMove() As Boolean
            Get
                Return _canMove
            End Get
            Set(ByVal value As Boolean)
                _canMove = value
                If Not value Then
                    _dragging = False
                End If
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If _windowBorderStyle <> FormBorderStyle.None Then
                ControlPaint.DrawBorder(e.Graphics, Me.ClientRectangle, SystemColors.WindowFrame, ButtonBorderStyle.Solid)
            End If
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If _canMove AndAlso e.Button = MouseButtons.Left AndAlso Me.WindowState = FormWindowState.Normal Then
                _dragging = True
                _dragOffset = e.Location
            End If
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If _dragging Then
                Me.Location = New Point(Me.Left + e.X - _dragOffset.X, Me.Top + e.Y - _dragOffset.Y)
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            _dragging = False
        End Sub
    End Class
End Namespace
