' Paints a small glyph centred in a transparent control, using ForeColor. When Style is DropDown
' the glyph is a bar above a downward triangle; for any other Style it is a twelve-point cross.
' Three appearance colours default to system colours, and each has ShouldSerialize and Reset
' methods so the designer saves only values that differ from the default. Changing Style or
' RenderMode, and the mouse entering or leaving, all cause a repaint.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace Controls2
Partial Friend Class BevelPanel
    Inherits Control

    Public Sub New()
        InitializeComponent()

        SuspendLayout()
        ' This style must be enabled before BackColor is set to Transparent; Windows Forms rejects
        ' a transparent BackColor otherwise.
        SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        BackColor = Color.Transparent
        ' Fills the three colour fields from their defaults, which are declared as field
        ' initializers and so are already set when the constructor runs.
        ResetHighlightColor()
        ResetShadowColor()
        ResetDarkShadowColor()
        ResumeLayout()
    End Sub

    ''' <summary>
    ''' The setter stores the mode and repaints, but OnPaint never reads it.
    ''' </summary>
    Private _toolStripRenderMode As ToolStripRenderMode

    Friend Property RenderMode() As ToolStripRenderMode
        Get
            Return Me._toolStripRenderMode
        End Get
        Set(ByVal newval As ToolStripRenderMode)
            Me._toolStripRenderMode = newval
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Chooses the glyph. Only DropDown is tested, so every other value draws the cross.
    ''' </summary>
    Private _colorState As BevelStyle

    Public Property Style() As BevelStyle
        Get
            Return Me._colorState
        End Get
        Set(ByVal newval As BevelStyle)
            Me._colorState = newval
            Me.Invalidate()
        End Set
    End Property

    Private ReadOnly _defaultHighlightColor As Color = SystemColors.ControlLightLight
    Private _highlightColor As Color

    <Category("Appearance"), Browsable(True)>
    Public Property HighlightColor() As Color
        Get
            Return _highlightColor
        End Get
        Set(ByVal value As Color)
            _highlightColor = value
        End Set
    End Property

    ''' <summary>
    ''' Returns True only when the colour differs from its SystemColors default, so the designer
    ''' writes out changed values only.
    ''' </summary>
    Public Function ShouldSerializeHighlightColor() As Boolean
        Return _highlightColor <> _defaultHighlightColor
    End Function

    Public Sub ResetHighlightColor()
        _highlightColor = _defaultHighlightColor
    End Sub

    Private ReadOnly _defaultShadowColor As Color = SystemColors.ControlDark
    Private _shadowColor As Color

    <Browsable(True), Category("Appearance")>
    Public Property ShadowColor() As Color
        Get
            Return _shadowColor
        End Get
        Set(ByVal value As Color)
            _shadowColor = value
        End Set
    End Property

    Public Function ShouldSerializeShadowColor() As Boolean
        Return _shadowColor <> _defaultShadowColor
    End Function

    Public Sub ResetShadowColor()
        _shadowColor = _defaultShadowColor
    End Sub

    Private ReadOnly _defaultDarkShadowColor As Color = SystemColors.ControlDarkDark
    Private _darkShadowColor As Color

    <Browsable(True), Category("Appearance")>
    Public Property DarkShadowColor() As Color
        Get
            Return Me._darkShadowColor
        End Get
        Set(ByVal value As Color)
            Me._darkShadowColor = value
        End Set
    End Property

    Public Function ShouldSerializeDarkShadowColor() As Boolean
        Return _darkShadowColor <> _defaultDarkShadowColor
    End Function

    Public Sub ResetDarkShadowColor()
        Me._darkShadowColor = _defaultDarkShadowColor
    End Sub

    <DebuggerStepThrough()>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        ' A downward triangle 11 pixels wide and 6 tall, with its top edge on row 0.
        Dim points As Point() = New Point(2) {}
        points(0) = New Point(0, 0)
        points(1) = New Point(11, 0)
        points(2) = New Point(5, 6)
        Dim arrowPoints As Point() = points

        ' Outline of a cross inside an 11 by 9 box, points 0 to 10 across and 0 to 8 down, listed
        ' in order around the shape.
        points = New Point(11) {}
        points(0) = New Point(0, 0)
        points(1) = New Point(2, 0)
        points(2) = New Point(5, 3)
        points(3) = New Point(8, 0)
        points(4) = New Point(10, 0)
        points(5) = New Point(6, 4)
        points(6) = New Point(10, 8)
        points(7) = New Point(8, 8)
        points(8) = New Point(5, 5)
        points(9) = New Point(2, 8)
        points(10) = New Point(0, 8)
        points(11) = New Point(4, 4)
        Dim crossPoints As Point() = points

        Dim rect As New Rectangle()
        rect.Size = New Size(Width - 1, Height - 1)

        If _hovering Then
            e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
            e.Graphics.SmoothingMode = SmoothingMode.Default
        End If

        Dim path As New GraphicsPath()
        Dim matrix As New Matrix()
        ' CInt rounds halves to even. With Width and Height both 20, x = CInt(4.5) = 4 and y =
        ' CInt(4.5 + 1) = 6.
        Dim x As Integer = CInt((Width - 11) / 2)
        Dim y As Integer = CInt((Height - 11) / 2 + 1)

        ' The bar covers rows y and y+1, and the triangle is shifted to start at y+3, which leaves
        ' one blank row between them.
        If _colorState = BevelStyle.DropDown Then
            Using brush As New SolidBrush(ForeColor)
                e.Graphics.FillRectangle(brush, x, y, 11, 2)
                path.AddPolygon(arrowPoints)
                matrix.Translate(x, y + 3)
                path.Transform(matrix)
                e.Graphics.FillPolygon(brush, path.PathPoints)
            End Using
        Else
            ' The cross is stroked and then filled in the same colour, so its outline edge is
            ' drawn as well as its interior.
            path.AddPolygon(crossPoints)
            matrix.Translate(x, y)
            path.Transform(matrix)
            Using pen As New Pen(ForeColor), brush As New SolidBrush(ForeColor)
                e.Graphics.DrawPolygon(pen, path.PathPoints)
                e.Graphics.FillPolygon(brush, path.PathPoints)
            End Using
        End If

        ' Both objects are created outside the Using blocks, so they must be disposed explicitly
        ' here.
        path.Dispose()
        matrix.Dispose()
    End Sub


    ''' <summary>
    ''' Set by the MouseEnter and MouseLeave handlers below, each of which also calls Invalidate so
    ''' the control repaints.
    ''' </summary>
    Private _hovering As Boolean = False
    Private Sub base_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.MouseEnter
        _hovering = True
        MyClass.Invalidate()
    End Sub

    Private Sub base_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.MouseLeave
        _hovering = False
        MyClass.Invalidate()
    End Sub


End Class
End Namespace
