' Shows a skinned tile whose background swaps between three images as the mouse enters, presses,
' releases and leaves, and restyles its caption label on every repaint. Each property setter
' stores its value and calls Refresh, so the Paint handler copies height, colour and text into
' Label1. Mouse handlers are wired to both the tile and Label1, so the label behaves as part of
' the tile. MouseDown records the tile's screen corner, and MouseUp later uses it to decide
' whether the release happened over the tile.
Namespace App.Controls2
Partial Class DraggableTile
    Inherits System.Windows.Forms.UserControl
    Private _primaryImage As Image
    Private _secondaryImage As Image
    Private _hoverImage As Image
    Private _caption As String = ""
    Private _textColor As Color = Color.White
    Private _alpha As Integer = 255
    Private _itemHeight As Integer = 46
    Private _dragOffset As Point

    ''' <summary>
    ''' Raised by both click handlers, and the sender passed on is whichever of the tile or Label1
    ''' was clicked, not always the tile.
    ''' </summary>
    Friend Event StateChanged As EventHandler

    Public Property ItemHeight() As Integer
        Get
            Return _itemHeight
        End Get
        Set(ByVal value As Integer)
            _itemHeight = value
            Me.Refresh()
        End Set
    End Property

    Public Property PrimaryImage() As Image
        Get
            Return _primaryImage
        End Get
        Set(ByVal value As Image)
            _primaryImage = value
            Me.Refresh()
            ' Only this setter changes BackgroundImage directly; the secondary and hover images
            ' appear only after a mouse event.
            Me.BackgroundImage = _primaryImage
        End Set
    End Property

    Public Property SecondaryImage() As Image
        Get
            Return _secondaryImage
        End Get
        Set(ByVal value As Image)
            _secondaryImage = value
            Me.Refresh()
        End Set
    End Property

    Public Property HoverImage() As Image
        Get
            Return _hoverImage
        End Get
        Set(ByVal value As Image)
            _hoverImage = value
            Me.Refresh()
        End Set
    End Property

    Public Property Caption() As String
        Get
            Return _caption
        End Get
        Set(ByVal value As String)
            _caption = value
            Me.Refresh()
        End Set
    End Property

    Public Property TextColor() As Color
        Get
            Return _textColor
        End Get
        Set(ByVal value As Color)
            _textColor = value
            Me.Refresh()
        End Set
    End Property

    Public Property Alpha() As Integer
        Get
            Return _alpha
        End Get
        Set(ByVal value As Integer)
            _alpha = value
            Me.Refresh()
        End Set
    End Property

    ''' <summary>
    ''' Shows the pressed image, and the offset stored here is read only by IsCursorOverTile.
    ''' </summary>
    Private Sub Tile_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown, Label1.MouseDown
        Me.BackgroundImage = Me.HoverImage
        ' The offset is the screen position of the tile's top-left corner: cursor at
        ' (500, 300) with e at (20, 10) gives (480, 290). When the label raised the event, e is
        ' first converted from label coordinates to tile coordinates.
        Dim pt As Point = Me.PointToClient(CType(sender, Control).PointToScreen(e.Location))
        _dragOffset.X = Cursor.Position.X - pt.X
        _dragOffset.Y = Cursor.Position.Y - pt.Y
    End Sub

    Private Sub Tile_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.MouseEnter, Label1.MouseEnter
        Me.BackgroundImage = Me.SecondaryImage
    End Sub

    Private Sub Tile_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.MouseLeave, Label1.MouseLeave
        Me.BackgroundImage = Me.PrimaryImage
    End Sub

    ''' <summary>
    ''' When the release is outside the tile, nothing changes here, so the pressed image stays as it
    ''' is.
    ''' </summary>
    Private Sub Tile_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp, Label1.MouseUp
        Dim isInside As Boolean
        isInside = Me.IsCursorOverTile()
        If isInside = True Then
            Me.BackgroundImage = Me.SecondaryImage
        End If
    End Sub

    ''' <summary>
    ''' Subtracting the stored corner turns the cursor's screen position into tile coordinates. With
    ''' an offset of (480, 290) and a tile 100 pixels wide, cursor X 575 gives 95, which is inside,
    ''' while 585 gives 105, which is outside. The bounds are inclusive, so a point exactly at Width
    ''' or Height still counts. The corner is the one captured at the last MouseDown, so a tile
    ''' moved since then is measured from its old place.
    ''' </summary>
    Private Function IsCursorOverTile() As Boolean
        Dim pt As Point = Cursor.Position
        Dim insideX As Boolean = pt.X - _dragOffset.X >= 0 And pt.X - _dragOffset.X <= Me.Width
        If insideX Then
            Dim insideY As Boolean = pt.Y - _dragOffset.Y >= 0 And pt.Y - _dragOffset.Y <= Me.Height
            If insideY Then
                Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Runs after each setter's Refresh, so label changes show only when the tile repaints.
    ''' </summary>
    Private Sub Tile_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Me.Label1.Height = _itemHeight
        Me.Label1.ForeColor = _textColor
        Me.Label1.Text = _caption
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
        RaiseEvent StateChanged(sender, e)
    End Sub

    Private Sub Tile_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        RaiseEvent StateChanged(sender, e)
    End Sub

    Private Sub Tile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    End Sub
End Class
End Namespace
