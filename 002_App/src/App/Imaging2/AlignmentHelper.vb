' Draws one frame of a horizontal strip of equal-width frames into a target rectangle, either
' stretched whole or split by insets so the borders keep their pixel size while the inner parts
' stretch. It also works out where an image of a given size lands inside a rectangle for a
' ContentAlignment. The drawing methods take the graphics and the image as Object and reach them
' only through GetImageWidth, GetImageHeight and DrawImagePart, which cast them to Graphics and
' Image. The shared constructor builds five masks, and the two alignment functions test against
' them.
Namespace App.Imaging2
    Friend Class AlignmentHelper

        ''' <summary>
        ''' Each mask below is the bitwise union of the three ContentAlignment flags in one column
        ''' or row, so a single And with a caller's alignment shows which column or row it falls in.
        ''' </summary>
        Public Shared RightColumn As System.Drawing.ContentAlignment

        Public Shared TopRow As System.Drawing.ContentAlignment

        Public Shared BottomRow As System.Drawing.ContentAlignment

        Public Shared CenterColumn As System.Drawing.ContentAlignment

        Public Shared MiddleRow As System.Drawing.ContentAlignment


        ''' <summary>
        ''' Runs once before any shared member is first used, so the masks are set before
        ''' AlignHorizontally or AlignVertically reads them.
        ''' </summary>
        Shared Sub New()
            RightColumn = System.Drawing.ContentAlignment.TopRight Or System.Drawing.ContentAlignment.MiddleRight Or System.Drawing.ContentAlignment.BottomRight
            TopRow = System.Drawing.ContentAlignment.TopLeft Or System.Drawing.ContentAlignment.TopCenter Or System.Drawing.ContentAlignment.TopRight
            BottomRow = System.Drawing.ContentAlignment.BottomLeft Or System.Drawing.ContentAlignment.BottomCenter Or System.Drawing.ContentAlignment.BottomRight
            CenterColumn = System.Drawing.ContentAlignment.TopCenter Or System.Drawing.ContentAlignment.MiddleCenter Or System.Drawing.ContentAlignment.BottomCenter
            MiddleRow = System.Drawing.ContentAlignment.MiddleLeft Or System.Drawing.ContentAlignment.MiddleCenter Or System.Drawing.ContentAlignment.MiddleRight
        End Sub

        ''' <summary>
        ''' frameIndex is 1-based, and the frame width is the image width divided by frameCount.
        ''' padding is read through Left, Top, Right and Bottom. Because System.Drawing.Rectangle
        ''' derives Right as X + Width and Bottom as Y + Height, a padding of (4, 3, 2, 5) means
        ''' insets of 4 left, 3 top, 6 right and 8 bottom. The branch taken depends on whether
        ''' bounds is taller than the image and wider than one frame.
        ''' </summary>
        Public Shared Sub DrawImageSliceScaled(ByVal g As Object, ByVal image As Object, ByVal bounds As System.Drawing.Rectangle, ByVal padding As System.Drawing.Rectangle, ByVal frameIndex As Integer, ByVal frameCount As Integer)
            Dim sourceRect As System.Drawing.Rectangle
            Dim r As System.Drawing.Rectangle
            Dim sourceX As Integer
            Dim areaImageStartX As Integer
            Dim sourceY As Integer
            Dim areaImageStartY As Integer

            If image Is Nothing Then
                Return
            End If

            ' Example: width 120, frameCount 4 and frameIndex 2 give sourceX = 1 * 120 / 4 = 30.
            ' The product is divided as a Double before CInt, so width 100, frameCount 3 and
            ' frameIndex 3 give 67. A frameCount of zero makes the quotient non-finite, and CInt
            ' then throws OverflowException.
            sourceX = CInt((frameIndex - 1) * GetImageWidth(image) / frameCount)
            sourceY = 0
            areaImageStartX = bounds.Left
            areaImageStartY = bounds.Top

            ' Taller but not wider than a frame: the frame is cut into top, middle and bottom
            ' bands, each drawn at bounds.Width. The top and bottom bands keep heights padding.Top
            ' and padding.Bottom, and only the middle band stretches vertically. VB's And on
            ' Booleans evaluates both sides.
            If (bounds.Height > GetImageHeight(image)) And (bounds.Width <= GetImageWidth(image) / frameCount) Then
                ' 上边水平部分
                sourceRect = New System.Drawing.Rectangle(sourceX, sourceY, CInt(GetImageWidth(image) / frameCount), padding.Top)
                r = New System.Drawing.Rectangle(areaImageStartX, areaImageStartY, bounds.Width, padding.Top)
                DrawImagePart(g, image, r, sourceRect, System.Drawing.GraphicsUnit.Pixel)

                ' 中间部分
                sourceRect = New System.Drawing.Rectangle(sourceX, sourceY + padding.Top, CInt(GetImageWidth(image) / frameCount), GetImageHeight(image) - padding.Top - padding.Bottom)
                r = New System.Drawing.Rectangle(areaImageStartX, areaImageStartY + padding.Top, bounds.Width, bounds.Height - padding.Top - padding.Bottom)
                ' With no top or bottom inset, the middle band covers the whole frame height, and
                ' its source is shortened by one pixel row.
                If padding.Top + padding.Bottom = 0 Then
                    sourceRect.Height = sourceRect.Height - 1
                End If
                DrawImagePart(g, image, r, sourceRect, System.Drawing.GraphicsUnit.Pixel)

                ' 底边水平边
                sourceRect = New System.Drawing.Rectangle(sourceX, sourceY + GetImageHeight(image) - padding.Bottom, CInt(GetImageWidth(image) / frameCount), padding.Bottom)
                r = New System.Drawing.Rectangle(areaImageStartX, areaImageStartY + bounds.Height - padding.Bottom, bounds.Width, padding.Bottom)
                DrawImagePart(g, image, r, sourceRect, System.Drawing.GraphicsUnit.Pixel)
            ElseIf (bounds.Height <= GetImageHeight(image)) And (bounds.Width > GetImageWidth(image) / frameCount) Then
                ' 左边列
                sourceRect = New System.Drawing.Rectangle(sourceX, sourceY, padding.Left, GetImageHeight(image))
                ' Wider but not taller: this mirrors the branch above with left, middle and right
                ' columns. The side columns keep their source widths, the middle column stretches
                ' to bounds.Width minus both insets, and all three are drawn at bounds.Height.
                r = New System.Drawing.Rectangle(areaImageStartX, areaImageStartY, padding.Left, bounds.Height)
                DrawImagePart(g, image, r, sourceRect, System.Drawing.GraphicsUnit.Pixel)

                ' 中间列
                sourceRect = New System.Drawing.Rectangle(sourceX + padding.Left, sourceY, CInt(GetImageWidth(image) / frameCount - padding.Left - padding.Right), GetImageHeight(image))
                r = New System.Drawing.Rectangle(areaImageStartX + padding.Left, areaImageStartY, bounds.Width - padding.Left - padding.Right, bounds.Height)
                DrawImagePart(g, image, r, sourceRect, System.Drawing.GraphicsUnit.Pixel)

                ' 右边列
                sourceRect = New System.Drawing.Rectangle(CInt(sourceX + GetImageWidth(image) / frameCount - padding.Right), sourceY, padding.Right, GetImageHeight(image))
                r = New System.Drawing.Rectangle(areaImageStartX + bounds.Width - padding.Right, areaImageStartY, padding.Right, bounds.Height)
                DrawImagePart(g, image, r, sourceRect, System.Drawing.GraphicsUnit.Pixel)
            ElseIf (bounds.Height <= GetImageHeight(image)) And (bounds.Width <= GetImageWidth(image) / frameCount) Then
                sourceRect = New System.Drawing.Rectangle(CInt((frameIndex - 1) * GetImageWidth(image) / frameCount), 0, CInt(GetImageWidth(image) / frameCount), GetImageHeight(image) - 1)
                DrawImagePart(g, image, New System.Drawing.Rectangle(areaImageStartX, areaImageStartY, bounds.Width, bounds.Height), sourceRect, System.Drawing.GraphicsUnit.Pixel)
            ElseIf (bounds.Height > GetImageHeight(image)) And (bounds.Width > GetImageWidth(image) / frameCount) Then
                ' 左上角
                sourceRect = New System.Drawing.Rectangle(sourceX, sourceY, padding.Left, padding.Top)
                r = New System.Drawing.Rectangle(areaImageStartX, areaImageStartY, padding.Left, padding.Top)
                DrawImagePart(g, image, r, sourceRect, System.Drawing.GraphicsUnit.Pixel)

                ' 左下角
                sourceRect = New System.Drawing.Rectangle(sourceX, sourceY + GetImageHeight(image) - padding.Bottom, padding.Left, padding.Bottom)
                r = New System.Drawing.Rectangle(areaImageStartX, areaImageStartY + bounds.Height - padding.Bottom, padding.Left, padding.Bottom)
                DrawImagePart(g, image, r, sourceRect, System.Drawing.GraphicsUnit.Pixel)

                ' 左边列
                sourceRect = New System.Drawing.Rectangle(sourceX, sourceY + padding.Top, padding.Left, GetImageHeight(image) - padding.Top - padding.Bottom)
                r = New System.Drawing.Rectangle(areaImageStartX, areaImageStartY + padding.Top, padding.Left, bounds.Height - padding.Top - padding.Bottom)
                DrawImagePart(g, image, r, sourceRect, System.Drawing.GraphicsUnit.Pixel)

                ' 上边水平部分
                sourceRect = New System.Drawing.Rectangle(sourceX + padding.Left, sourceY, CInt(GetImageWidth(image) / frameCount - padding.Left - padding.Right), padding.Top)
                r = New System.Drawing.Rectangle(areaImageStartX + padding.Left, areaImageStartY, bounds.Width - padding.Left - padding.Right, padding.Top)
                DrawImagePart(g, image, r, sourceRect, System.Drawing.GraphicsUnit.Pixel)

                ' 右上角
                sourceRect = New System.Drawing.Rectangle(CInt(sourceX + GetImageWidth(image) / frameCount - padding.Right), sourceY, padding.Right, padding.Top)
                r = New System.Drawing.Rectangle(areaImageStartX + bounds.Width - padding.Right, areaImageStartY, padding.Right, padding.Top)
                DrawImagePart(g, image, r, sourceRect, System.Drawing.GraphicsUnit.Pixel)

                ' 右边列
                sourceRect = New System.Drawing.Rectangle(CInt(sourceX + GetImageWidth(image) / frameCount - padding.Right), sourceY + padding.Top, padding.Right, GetImageHeight(image) - padding.Top - padding.Bottom)
                r = New System.Drawing.Rectangle(areaImageStartX + bounds.Width - padding.Right, areaImageStartY + padding.Top, padding.Right, bounds.Height - padding.Top - padding.Bottom)
                DrawImagePart(g, image, r, sourceRect, System.Drawing.GraphicsUnit.Pixel)

                ' 右下角
                sourceRect = New System.Drawing.Rectangle(CInt(sourceX + GetImageWidth(image) / frameCount - padding.Right), sourceY + GetImageHeight(image) - padding.Bottom, padding.Right, padding.Bottom)
                r = New System.Drawing.Rectangle(areaImageStartX + bounds.Width - padding.Right, areaImageStartY + bounds.Height - padding.Bottom, padding.Right, padding.Bottom)
                DrawImagePart(g, image, r, sourceRect, System.Drawing.GraphicsUnit.Pixel)

                ' 底边水平边
                sourceRect = New System.Drawing.Rectangle(sourceX + padding.Left, sourceY + GetImageHeight(image) - padding.Bottom, CInt(GetImageWidth(image) / frameCount - padding.Left - padding.Right), padding.Bottom)
                r = New System.Drawing.Rectangle(areaImageStartX + padding.Left, areaImageStartY + bounds.Height - padding.Bottom, bounds.Width - padding.Left - padding.Right, padding.Bottom)
                DrawImagePart(g, image, r, sourceRect, System.Drawing.GraphicsUnit.Pixel)

                ' 中间部分
                sourceRect = New System.Drawing.Rectangle(sourceX + padding.Left, sourceY + padding.Top, CInt(GetImageWidth(image) / frameCount - padding.Left - padding.Right), GetImageHeight(image) - padding.Top - padding.Bottom)
                r = New System.Drawing.Rectangle(areaImageStartX + padding.Left, areaImageStartY + padding.Top, bounds.Width - padding.Left - padding.Right, bounds.Height - padding.Top - padding.Bottom)
                DrawImagePart(g, image, r, sourceRect, System.Drawing.GraphicsUnit.Pixel)
            End If
        End Sub

        ''' <summary>
        ''' Draws the whole selected frame stretched into bounds, with no insets, and returns
        ''' without drawing when image is Nothing. Unlike DrawImageSliceScaled, the frame width here
        ''' is rounded before it is multiplied by frameIndex - 1. So width 100, frameCount 3 and
        ''' frameIndex 3 give frameWidth 33 and sourceX 66 rather than 67.
        ''' </summary>
        Public Shared Sub DrawImageSliceFixed(ByVal g As Object, ByVal image As Object, ByVal bounds As System.Drawing.Rectangle, ByVal frameIndex As Integer, ByVal frameCount As Integer)
            Dim frameHeight As Integer
            Dim r As System.Drawing.Rectangle
            Dim sourceRect As System.Drawing.Rectangle
            Dim frameWidth As Integer
            Dim sourceX As Integer
            Dim areaImageStartX As Integer
            Dim sourceY As Integer
            Dim areaImageStartY As Integer

            If image Is Nothing Then
                Return
            End If

            frameWidth = CInt(GetImageWidth(image) / frameCount)
            frameHeight = GetImageHeight(image)
            sourceX = (frameIndex - 1) * frameWidth
            sourceY = 0
            areaImageStartX = bounds.Left
            areaImageStartY = bounds.Top

            sourceRect = New System.Drawing.Rectangle(sourceX, sourceY, frameWidth, frameHeight)
            r = New System.Drawing.Rectangle(areaImageStartX, areaImageStartY, bounds.Width, bounds.Height)
            DrawImagePart(g, image, r, sourceRect, System.Drawing.GraphicsUnit.Pixel)
        End Sub

        ''' <summary>
        ''' Returns a rectangle imageSize.Width wide inside bounds: flush right for any right-column
        ''' flag, centred for any centre-column flag, and otherwise left at bounds.X. Y and Height
        ''' pass through unchanged. Example: bounds X 10, Width 100 and image width 31 give a right
        ''' X of 10 + 69 = 79 and a centre X of 10 + 70 / 2 = 45.
        ''' </summary>
        Public Shared Function AlignHorizontally(ByVal imageSize As System.Drawing.Size, ByVal bounds As System.Drawing.Rectangle, ByVal ContentAlignment As System.Drawing.ContentAlignment) As System.Drawing.Rectangle
            Dim result As System.Drawing.Rectangle

            If (ContentAlignment And RightColumn) <> 0 Then
                bounds.X = bounds.X + (bounds.Width - imageSize.Width)
            ElseIf (ContentAlignment And CenterColumn) <> 0 Then
                ' CInt rounds half to even, so a spare width of 68 gives (68 + 1) / 2 = 34.5,
                ' which rounds to 34. When imageSize is wider than bounds, the difference is
                ' negative and X moves left of bounds.X.
                bounds.X = CInt(bounds.X + (bounds.Width - imageSize.Width + 1) / 2)
            End If
            bounds.Width = imageSize.Width

            result = bounds
            Return result
        End Function

        ''' <summary>
        ''' Vertical counterpart of AlignHorizontally. Bottom-row flags place the rectangle flush
        ''' with the bottom of bounds, and middle-row flags centre it with the same +1 and
        ''' half-to-even rounding. Any other value keeps bounds.Y. X and Width pass through, and
        ''' Height becomes imageSize.Height.
        ''' </summary>
        Public Shared Function AlignVertically(ByVal imageSize As System.Drawing.Size, ByVal bounds As System.Drawing.Rectangle, ByVal ContentAlignment As System.Drawing.ContentAlignment) As System.Drawing.Rectangle
            Dim result As System.Drawing.Rectangle

            If (ContentAlignment And BottomRow) <> 0 Then
                bounds.Y = bounds.Y + (bounds.Height - imageSize.Height)
            ElseIf (ContentAlignment And MiddleRow) <> 0 Then
                bounds.Y = CInt(bounds.Y + (bounds.Height - imageSize.Height + 1) / 2)
            End If
            bounds.Height = imageSize.Height

            result = bounds
            Return result
        End Function

        ''' <summary>
        ''' DirectCast throws InvalidCastException when img is not a System.Drawing.Image;
        ''' GetImageHeight behaves the same way.
        ''' </summary>
        Friend Shared Function GetImageWidth(ByVal img As Object) As Integer
            Return DirectCast(img, System.Drawing.Image).Width
        End Function

        Friend Shared Function GetImageHeight(ByVal img As Object) As Integer
            Return DirectCast(img, System.Drawing.Image).Height
        End Function

        ''' <summary>
        ''' Graphics.DrawImage scales the srcRect area of the image, measured in the given unit, to
        ''' fill destRect. A source and destination of equal size therefore copy pixels unscaled,
        ''' which is what keeps the corners in DrawImageSliceScaled sharp.
        ''' </summary>
        Friend Shared Sub DrawImagePart(ByVal g As Object, ByVal img As Object, ByVal destRect As System.Drawing.Rectangle, ByVal srcRect As System.Drawing.Rectangle, ByVal unit As System.Drawing.GraphicsUnit)
            DirectCast(g, System.Drawing.Graphics).DrawImage(DirectCast(img, System.Drawing.Image), destRect, srcRect, unit)
        End Sub

    End Class
End Namespace
