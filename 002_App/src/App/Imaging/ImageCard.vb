' A picture card whose background switches among several images as the mouse enters, leaves,
' presses and releases, with a label that shows a caption in a chosen colour. Mouse events from
' the card, its table layout, both panels and the label go to the same handlers, so the card acts
' as one surface. Setters store a value and call Refresh, and the Paint handler then copies
' caption and colour into the label. The selection flag decides whether the resting and hover
' states show the hover image or the primary and secondary images.
Namespace App.Imaging
Friend Class ImageCard

    ''' <summary>
    ''' With no type given, these fields are Object, and the getters turn them back into Image on
    ''' return.
    ''' </summary>
    Dim primaryImage
    Dim secondaryImage
    Dim thirdImage
    Dim pressedImage
    Dim hoverImage
    '是否选中
    Dim isSelected As Boolean
    '值
    Dim bVal As String = ""
    '颜色
    Dim tColor As Color = Color.White
    Dim bType As Integer = 255
    ''鼠标按下得控件偏移量
    Dim offsetPoint As Point

    ''' <summary>
    ''' Click comes from clicks on several parts, Enter is raised on mouse down, Leave on
    ''' double-click, and Hover on every mouse move.
    ''' </summary>
    Friend Shadows Event Click As EventHandler
    Friend Shadows Event Enter As EventHandler
    Friend Shadows Event Leave As EventHandler
    Friend Event Hover As EventHandler

    Public Function GetPrimaryImage() As Image
        Return primaryImage
    End Function

    ''' <summary>
    ''' The new primary image becomes the background at once, even while the card is selected, until
    ''' the next enter, leave or selection change.
    ''' </summary>
    Public Sub SetPrimaryImage(ByVal value As Image)
        primaryImage = value
        Refresh()
        BackgroundImage = primaryImage
    End Sub

    Public Function GetIsSelected() As Boolean
        Return isSelected
    End Function

    ''' <summary>
    ''' A selected card rests on the hover image and an unselected one on the primary image.
    ''' </summary>
    Public Sub SetIsSelected(ByVal value As Boolean)
        isSelected = value
        If isSelected = False Then
            BackgroundImage = primaryImage
        Else
            BackgroundImage = hoverImage
        End If
        Refresh()
    End Sub

    Public Function GetSecondaryImage() As Image
        Return secondaryImage
    End Function

    ''' <summary>
    ''' The secondary image is only shown by MouseEnter or MouseUp on an unselected card, so setting
    ''' it leaves the current background as it is.
    ''' </summary>
    Public Sub SetSecondaryImage(ByVal value As Image)
        secondaryImage = value
        Refresh()
    End Sub

    Public Function GetHoverImage() As Image
        Return hoverImage
    End Function

    Public Sub SetHoverImage(ByVal value As Image)
        hoverImage = value
        Refresh()
    End Sub

    Public Function GetThirdImage() As Image
        Return thirdImage
    End Function

    ''' <summary>
    ''' The third image is only shown while the mouse button is down.
    ''' </summary>
    Public Sub SetThirdImage(ByVal value As Image)
        thirdImage = value
        Refresh()
    End Sub

    Public Function GetPressedImage() As Image
        Return pressedImage
    End Function

    Public Sub SetPressedImage(ByVal value As Image)
        pressedImage = value
        Refresh()
        ' This image goes onto Panel2's background, not onto the card's.
        Panel2.BackgroundImage = pressedImage
    End Sub

    Public Function GetCaption() As String
        Return bVal
    End Function

    ''' <summary>
    ''' The label only takes the new caption when Paint runs, which Refresh brings about.
    ''' </summary>
    Public Sub SetCaption(ByVal value As String)
        bVal = value
        Refresh()
    End Sub

    Public Function GetTextColor() As Color
        Return tColor
    End Function

    Public Sub SetTextColor(ByVal value As Color)
        tColor = value
        Refresh()
    End Sub

    Public Function GetOpacity() As Integer
        Return bType
    End Function

    Public Sub SetOpacity(ByVal value As Integer)
        bType = value
        Refresh()
    End Sub

    '加载
    Private Sub dmbutton_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Double-buffered user painting keeps the background swaps from flickering.
        SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        SetStyle(ControlStyles.UserPaint, True)
    End Sub

    Private Sub ImageCard_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove, TableLayoutPanel1.MouseMove, Panel1.MouseMove, Label1.MouseMove, Panel2.MouseMove
        ' The sender is whichever part is under the mouse, not always the card.
        RaiseEvent Hover(sender, e)
    End Sub

    Private Sub ImageCard_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown, TableLayoutPanel1.MouseDown, Panel1.MouseDown, Label1.MouseDown, Panel2.MouseDown
        ' Pressing shows the third image whether or not the card is selected.
        BackgroundImage = GetThirdImage()
        ' e.X and e.Y are relative to the part that got the press, so this stores the card's own
        ' screen origin instead, whichever part got the press.
        offsetPoint = Me.PointToScreen(Point.Empty)
        RaiseEvent Enter(sender, e)
    End Sub

    Private Sub ImageCard_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDoubleClick, TableLayoutPanel1.MouseDoubleClick, Panel1.MouseDoubleClick, Label1.MouseDoubleClick, Panel2.MouseDoubleClick
        RaiseEvent Leave(sender, e)
    End Sub

    Private Sub ImageCard_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.MouseEnter, TableLayoutPanel1.MouseEnter, Panel1.MouseEnter, Label1.MouseEnter, Panel2.MouseEnter
        If isSelected = True Then
            BackgroundImage = GetHoverImage()
        Else
            BackgroundImage = GetSecondaryImage()
        End If
    End Sub

    Private Sub ImageCard_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.MouseLeave, TableLayoutPanel1.MouseLeave, Panel1.MouseLeave, Label1.MouseLeave, Panel2.MouseLeave
        If isSelected = True Then
            BackgroundImage = GetHoverImage()
        Else
            BackgroundImage = GetPrimaryImage()
        End If
    End Sub

    Private Sub ImageCard_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp, TableLayoutPanel1.MouseUp, Panel1.MouseUp, Label1.MouseUp, Panel2.MouseUp
        ' When the button is released outside the card, the background is left unchanged here.
        If OnControl() Then
            If isSelected = True Then
                BackgroundImage = GetHoverImage()
            Else
                BackgroundImage = GetSecondaryImage()
            End If
        End If
    End Sub

    Private Function OnControl() As Boolean
        ' Example: with the card's origin at screen (100, 50) and a size of 80 by 30, a cursor at
        ' (179, 60) gives 79 across, which is inside, while (180, 60) gives 80, which is outside.
        Dim ptSpot As Point = Cursor.Position
        ' The cursor is measured from this card's origin, against this card's own width and
        ' height; the right and bottom edges are outside.
        Return (ptSpot.X - offsetPoint.X >= 0 And ptSpot.X - offsetPoint.X < Me.Width) AndAlso (ptSpot.Y - offsetPoint.Y >= 0 And ptSpot.Y - offsetPoint.Y < Me.Height)
    End Function

    Private Sub dmbutton_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Caption and colour are applied again on every repaint, so they stay in step with the
        ' fields.
        Label1.ForeColor = tColor
        Label1.Text = bVal
    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click
        ' A click on the label, on the card itself, on Panel2 or on the table layout all raise the
        ' same Click, with the clicked part as sender.
        RaiseEvent Click(sender, e)
    End Sub

    Private Sub ImageCard_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        RaiseEvent Click(sender, e)
    End Sub

    Private Sub Panel2_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel2.MouseClick
        RaiseEvent Click(sender, e)
    End Sub

    Private Sub TableLayoutPanel1_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TableLayoutPanel1.MouseClick
        RaiseEvent Click(sender, e)
    End Sub

    Private Sub Panel1_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        RaiseEvent Click(sender, e)
    End Sub
End Class
End Namespace
