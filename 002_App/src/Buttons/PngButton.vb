' A Windows Forms control that swaps its background image between normal, hover and pressed images
' as the mouse enters, leaves, presses and releases. Each property setter stores its value and
' calls Refresh, so the control repaints at once. MouseDown records the screen position of the
' control's top-left corner. MouseUp tests the cursor against that rectangle and shows the hover
' image again only when the release happens inside it.
Namespace Buttons
Friend Class PngButton

    Private mybuttonNormalImage As Image
    Public Property buttonNormalImage() As Image
        Get
            Return mybuttonNormalImage
        End Get
        Set(ByVal value As Image)
            mybuttonNormalImage = value
            ' Refresh repaints immediately, so a new image appears without waiting for a mouse
            ' event.
            Me.Refresh()
        End Set
    End Property
    Private mybuttonEnterImage As Image
    Public Property buttonEnterImage() As Image
        Get
            Return mybuttonEnterImage
        End Get
        Set(ByVal value As Image)
            mybuttonEnterImage = value
            Me.Refresh()
        End Set
    End Property
    Private mybuttonDownImage As Image
    Public Property buttonDownImage() As Image
        Get
            Return mybuttonDownImage
        End Get
        Set(ByVal value As Image)
            mybuttonDownImage = value
            Me.Refresh()
        End Set
    End Property
    Private mybuttonText As String = ""
    Public Property buttonText() As String
        Get
            Return mybuttonText
        End Get
        Set(ByVal value As String)
            mybuttonText = value
            Me.Refresh()
        End Set
    End Property
    Private mybuttonBackColor As Color = Color.White
    Public Property buttonBackColor() As Color
        Get
            Return mybuttonBackColor
        End Get
        Set(ByVal value As Color)
            mybuttonBackColor = value
            Me.Refresh()
        End Set
    End Property
    Private mybuttonTransparent As Integer = 255
    Public Property buttonTransparent() As Integer
        Get
            Return mybuttonTransparent
        End Get
        Set(ByVal value As Integer)
            mybuttonTransparent = value
            Me.Refresh()
        End Set
    End Property

    ''' <summary>
    ''' Holds the control's top-left corner in screen coordinates as of the last press.
    ''' IsCursorInside measures the release position against this point.
    ''' </summary>
    Private pressOrigin As Point

    Private Sub control_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        Me.BackgroundImage = Me.buttonDownImage
        ' The cursor's screen position minus the event's client offset gives the corner. For
        ' example, cursor (500, 300) with click at client (20, 10) gives origin (480, 290).
        pressOrigin.X = System.Windows.Forms.Cursor.Position.X - e.X
        pressOrigin.Y = System.Windows.Forms.Cursor.Position.Y - e.Y
    End Sub
    Private Sub control_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        Me.BackgroundImage = Me.buttonEnterImage
    End Sub
    Private Sub control_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        Me.BackgroundImage = Me.buttonNormalImage
    End Sub
    Private Sub control_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        ' When the release is outside the control, this handler leaves the background unchanged.
        Dim inside As Boolean = IsCursorInside()
        If inside Then
            Me.BackgroundImage = Me.buttonEnterImage
        End If
    End Sub

    ''' <summary>
    ''' True when the cursor lies in the rectangle anchored at the last press origin; an offset of
    ''' exactly Width or Height is outside.
    ''' </summary>
    Private Function IsCursorInside() As Boolean
        Dim pos As Point = System.Windows.Forms.Cursor.Position
        Dim result As Boolean
        ' With origin X 480 and Width 100, screen X values 480 through 579 pass, and 580 fails.
        Dim insideX As Boolean = pos.X - pressOrigin.X >= 0 And pos.X - pressOrigin.X < Me.Width
        If insideX Then
            Dim insideY As Boolean = pos.Y - pressOrigin.Y >= 0 And pos.Y - pressOrigin.Y < Me.Height
            If insideY Then
                result = True
            Else
                result = False
            End If
        Else
            result = False
        End If
        Return result
    End Function
End Class
End Namespace
