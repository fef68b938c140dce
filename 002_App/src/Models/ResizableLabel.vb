' A Label that the user drags to move, and drags by its bottom-right corner to resize, with a
' context menu that removes it. Two MouseMove handlers work together: the hit test sets the
' current area and cursor from the pointer position, and the move handler reads that area to
' choose moving or resizing. MouseDown records the press point and clears both mode flags, and
' MouseUp clears them again and returns to Normal.
Option Explicit On
Option Infer On


Namespace Models
Friend Class ResizableLabel : Inherits Label
#Region "字段名称定义"
    Private _isMoving As Boolean '移动标记
    Private _isResizing As Boolean '缩放标记
    ''' <summary>
    ''' Last pointer position in label coordinates. Resizing refreshes it on each step. Moving
    ''' leaves it at the press point, because the label travels with the cursor.
    ''' </summary>
    Private _lastX As Int16
    Private _lastY As Int16
    Private _reserved As Int16
#End Region

#Region "属性"
    Private _menuItem As Object '菜单项
    Private _menu As Object '菜单
    Public _lateTarget As Object '鼠标按下时调用
    Private _hitArea As HitArea '当前拖动区域
#End Region

    ''' <summary>
    ''' Border zones of the label. The hit test below only ever sets Normal or 右下.
    ''' </summary>
    Public Enum HitArea
        [Normal]
        左
        左上
        上
        右上
        右
        右下
        下
        左下
    End Enum

    Private Sub ResizableLabel_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            _lastX = CShort(e.X)
            _lastY = CShort(e.Y)
            _isMoving = False
            _isResizing = False
            Me.BringToFront()
        End If

        ' _lateTarget is called late-bound, so any object with a SetStatusLabel method accepting
        ' this label works. If it is Nothing or lacks the method, the empty Catch swallows the
        ' exception.
        Try
            Me.Focus()
            _lateTarget.SetStatusLabel(Me)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ResizableLabel_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If Me.GetHitArea() = HitArea.Normal Then

            ' Each flag is set by plain hovering too, but the other branch's condition requires
            ' the opposite flag to be False. A gesture therefore stays in whichever mode it
            ' entered first until MouseUp or MouseDown resets both.
            _isMoving = True
            Dim p As New Point
            If e.Button = Windows.Forms.MouseButtons.Left And _isMoving And Not _isResizing Then
                ' Example: a label at X 100 pressed at e.X 20, with the mouse now at e.X 25, moves
                ' to X 105, which brings the cursor back to e.X 20.
                p.X = CType(sender, Control).Location.X + (e.X - _lastX)
                p.Y = CType(sender, Control).Location.Y + (e.Y - _lastY)
                CType(sender, Control).Location = p
            End If

        Else

            _isResizing = True
            If e.Button = Windows.Forms.MouseButtons.Left And Not _isMoving And _isResizing Then
                Dim z As Drawing.Size

                ' Width 130 with _lastX 125 and e.X 128 gives 133. A result of 10 or less keeps
                ' the old width, so the label cannot shrink below 11 pixels.
                If CType(sender, Control).Size.Width + (e.X - _lastX) > 10 Then
                    z.Width = CType(sender, Control).Size.Width + (e.X - _lastX)
                Else
                    z.Width = CType(sender, Control).Size.Width
                End If

                If CType(sender, Control).Size.Height + (e.Y - _lastY) > 10 Then
                    z.Height = CType(sender, Control).Size.Height + (e.Y - _lastY)
                Else
                    z.Height = CType(sender, Control).Size.Height
                End If

                CType(sender, Control).Size = z
                _lastX = CShort(e.X)
                _lastY = CShort(e.Y)
            End If

        End If
    End Sub

    Private Sub ResizableLabel_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            _isMoving = False
            _isResizing = False
            Me.SetHitArea(HitArea.Normal)
        End If
    End Sub

#Disable Warning BC42105 ' 函数的所有代码路径都不会返回值
    Public Sub New()
        MyBase.New()
        _menu = New Windows.Forms.ContextMenuStrip
        _hitArea = HitArea.Normal
        Me.BackColor = Color.Tomato
        Me.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.Size = New Drawing.Size(130, 25)
        Me.TextAlign = ContentAlignment.MiddleLeft
        _menuItem = New ToolStripMenuItem
        CType(_menuItem, ToolStripItem).Name = "截图系统"
        CType(_menuItem, ToolStripItem).Text = "使用需求清单"
        Dim tso As Windows.Forms.ToolStripItemCollection = CType(_menu, ToolStrip).Items
        tso.Clear()
        ' Choosing the single menu item clears the text and disposes the label, removing it from
        ' its parent.
        AddHandler CType(_menuItem, ToolStripItem).Click, AddressOf Me.DeleteMenuItem_Click
        tso.Add(CType(_menuItem, ToolStripItem))
        Me.ContextMenuStrip = CType(_menu, Windows.Forms.ContextMenuStrip)
        Me.AutoSize = False
    End Sub
#Enable Warning BC42105 ' 函数的所有代码路径都不会返回值

    Private Sub DeleteMenuItem_Click(sender As Object, e As EventArgs)
        Me.Text = ""
        Me.Dispose()
    End Sub

    Public Function GetHitArea() As HitArea
        Return Me._hitArea
    End Function

    ''' <summary>
    ''' Stores the area and shows the matching cursor. Opposite corners share a diagonal cursor, and
    ''' Normal shows SizeAll.
    ''' </summary>
    Public Sub SetHitArea(ByVal value As HitArea)
        Me._hitArea = value

        Select Case value
            Case HitArea.左
                Me.Cursor = Windows.Forms.Cursors.SizeWE
            Case HitArea.左上
                Me.Cursor = Windows.Forms.Cursors.SizeNWSE
            Case HitArea.上
                Me.Cursor = Windows.Forms.Cursors.SizeNS
            Case HitArea.右上
                Me.Cursor = Windows.Forms.Cursors.SizeNESW
            Case HitArea.右
                Me.Cursor = Windows.Forms.Cursors.SizeWE
            Case HitArea.右下
                Me.Cursor = Windows.Forms.Cursors.SizeNWSE
            Case HitArea.下
                Me.Cursor = Windows.Forms.Cursors.SizeNS
            Case HitArea.左下
                Me.Cursor = Windows.Forms.Cursors.SizeNESW
            Case Else
                Me.Cursor = Windows.Forms.Cursors.SizeAll
        End Select
    End Sub

    ''' <summary>
    ''' Uses a 6-pixel band inside each edge. Only the bottom-right corner starts a resize, and the
    ''' interior sets Normal. The other edges and corners return early and keep the previous area.
    ''' </summary>
    Private Sub ResizableLabel_HitTest(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        Dim p As Point = e.Location

        If p.X < 6 And p.Y < 6 Then
            Return
        ElseIf p.X < 6 And p.Y > Me.Height - 6 Then
            Return
        ElseIf p.X > Me.Width - 6 And p.Y > Me.Height - 6 Then
            Me.SetHitArea(HitArea.右下)
        ElseIf p.X > Me.Width - 6 And p.Y < 6 Then
            Return
        ElseIf p.X < 6 Then
            Return
        ElseIf p.X > Me.Width - 6 Then
            Return
        ElseIf p.Y < 6 Then
            Return
        ElseIf p.Y > Me.Height - 6 Then
            Return
        Else
            Me.SetHitArea(HitArea.Normal)
        End If
    End Sub

End Class
End Namespace
