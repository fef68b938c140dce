' Draws an image-based button with two picture layers, the control's own background and Panel1's
' background, and swaps both as the mouse enters, leaves, presses and releases. The appearance
' properties store their values and call Refresh, and the Paint handler then copies spacing,
' colour and text into Label1. A press records the control's screen corner, and the release check
' uses it to decide whether the cursor is still over the button. Clicks on the control, Panel1 or
' Label1 are all forwarded through one shadowing Click event.
Option Explicit On

Namespace App.Controls3
    Partial Class ImageButton
        ''' <summary>
        ''' Held as Object, so the image properties convert to and from Drawing.Image on access.
        ''' Each state pairs one control image with one Panel1 image: normal with disabled, hover
        ''' with active, and pressed with clicked.
        ''' </summary>
        Dim normalImageValue, hoverImageValue, pressedImageValue, disabledImageValue, activeImageValue, clickedImageValue As Object
        ''' <summary>
        ''' Starts as an empty string, so Label1 shows no text until LabelText is set.
        ''' </summary>
        Dim labelTextValue As Object = ""
        Dim foreColorValue As Color = Color.White
        Dim alphaValue As Integer = 255
        Dim spacingValue As Integer = 46
        ''' <summary>
        ''' Shadows the base Click so that clicks on Panel1 and Label1, as well as on the control
        ''' itself, reach one handler. The sender passed on is whichever of these was clicked.
        ''' </summary>
        Friend Shadows Event Click As EventHandler

        Public Sub New()

            ' 此调用是设计器所必需的。
            InitializeComponent()

        End Sub
        ''' <summary>
        ''' Becomes Label1's height at the next paint.
        ''' </summary>
        Public Property Spacing() As Integer
            Get
                Return spacingValue
            End Get
            Set(ByVal value As Integer)
                spacingValue = value
                ' Refresh forces a repaint, and Widget_Paint is where the new value actually
                ' reaches Label1.
                Me.Refresh()
            End Set
        End Property
        ''' <summary>
        ''' Setting an image only stores it. The visible backgrounds are reassigned only in Load and
        ''' the mouse handlers, so a new image appears at the next of those events.
        ''' </summary>
        Public Property NormalImage() As Drawing.Image
            Get
                Return normalImageValue
            End Get
            Set(ByVal value As Drawing.Image)
                normalImageValue = value
                Me.Refresh()
            End Set
        End Property
        Public Property HoverImage() As Drawing.Image
            Get
                Return hoverImageValue
            End Get
            Set(ByVal value As Drawing.Image)
                hoverImageValue = value
                Me.Refresh()
            End Set
        End Property
        Public Property PressedImage() As Drawing.Image
            Get
                Return pressedImageValue
            End Get
            Set(ByVal value As Drawing.Image)
                pressedImageValue = value
                Me.Refresh()
            End Set
        End Property
        Public Property DisabledImage() As Drawing.Image
            Get
                Return disabledImageValue
            End Get
            Set(ByVal value As Drawing.Image)
                disabledImageValue = value
                Me.Refresh()
            End Set
        End Property
        Public Property ActiveImage() As Drawing.Image
            Get
                Return activeImageValue
            End Get
            Set(ByVal value As Drawing.Image)
                activeImageValue = value
                Me.Refresh()
            End Set
        End Property
        Public Property ClickedImage() As Drawing.Image
            Get
                Return clickedImageValue
            End Get
            Set(ByVal value As Drawing.Image)
                clickedImageValue = value
                Me.Refresh()
            End Set
        End Property
        Public Property LabelText() As String
            Get
                Return DirectCast(labelTextValue, String)
            End Get
            Set(ByVal value As String)
                labelTextValue = value
                Me.Refresh()
            End Set
        End Property
        Public Shadows Property ForeColor() As Color
            Get
                Return foreColorValue
            End Get
            Set(ByVal value As Color)
                foreColorValue = value
                Me.Refresh()
            End Set
        End Property
        Public Property Alpha() As Integer
            Get
                Return alphaValue
            End Get
            Set(ByVal value As Integer)
                alphaValue = value
                Me.Refresh()
            End Set
        End Property
        ''' <summary>
        ''' Shows the resting pair before any mouse event has occurred.
        ''' </summary>
        Private Sub Widget_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            Me.BackgroundImage = NormalImage
            Me.Panel1.BackgroundImage = DisabledImage
        End Sub
        Dim pointadded As Point
        Private Sub Panel1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown, Panel1.MouseDown, Label1.MouseDown
            Me.BackgroundImage = PressedImage
            Panel1.BackgroundImage = ClickedImage
            ' Records the screen position of the pressed control's top-left corner. A cursor at
            ' screen (500, 300) with e at (10, 20) stores (490, 280). e is relative to sender, so
            ' a press on Label1 would give the label's corner; the control's own corner is taken instead.
            pointadded = Me.PointToScreen(Point.Empty)
        End Sub
        Private Sub Panel1_MouseEnter1(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter, Panel1.MouseEnter, Label1.MouseEnter
            Me.BackgroundImage = HoverImage
            Me.Panel1.BackgroundImage = ActiveImage
        End Sub
        ''' <summary>
        ''' Leaving restores the resting pair, which also clears the pressed look when a press ended
        ''' outside the button.
        ''' </summary>
        Private Sub Panel1_MouseLeave1(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseLeave, Panel1.MouseLeave, Label1.MouseLeave
            Me.BackgroundImage = NormalImage
            Me.Panel1.BackgroundImage = DisabledImage
        End Sub
        Private Sub Panel1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp, Panel1.MouseUp, Label1.MouseUp
            ' The button returns to the hover pair only when the mouse is released over it.
            ' Otherwise the pressed pair stays until MouseLeave.
            If IsdraggingValid() = True Then
                Me.BackgroundImage = HoverImage
                Me.Panel1.BackgroundImage = ActiveImage
            End If
        End Sub
        ''' <summary>
        ''' Tests the cursor against the rectangle saved at MouseDown, with the edges included. With
        ''' the corner at (490, 280), Width 100 and Height 40, a cursor at (590, 300) gives offsets
        ''' of 100 and 20 and returns True. At (600, 300) the X offset of 110 returns False.
        ''' </summary>
        Private Function IsdraggingValid() As Boolean
            Dim currentpos As Point = Cursor.Position
            Dim xFlag, yFlag As Boolean
            xFlag = currentpos.X - pointadded.X >= 0 And currentpos.X - pointadded.X <= Me.Width
            If xFlag = True Then
                yFlag = currentpos.Y - pointadded.Y >= 0 And currentpos.Y - pointadded.Y <= Me.Height
                If yFlag = True Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If

        End Function
        ''' <summary>
        ''' Copies the stored label settings into Label1 on every repaint, which each property
        ''' setter triggers through Refresh.
        ''' </summary>
        Private Sub Widget_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
            Me.Label1.Height = spacingValue
            Me.Label1.ForeColor = foreColorValue
            Me.Label1.Text = labelTextValue
        End Sub
        Private Sub Label1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.Click
            RaiseEvent Click(sender, e)
        End Sub
        ''' <summary>
        ''' Handles MouseClick, so a click with any mouse button on the control's own surface raises
        ''' Click.
        ''' </summary>
        Private Sub Widget_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseClick
            RaiseEvent Click(sender, e)
        End Sub
        Private Sub Panel1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1.Click
            RaiseEvent Click(sender, e)
        End Sub
    End Class
End Namespace
