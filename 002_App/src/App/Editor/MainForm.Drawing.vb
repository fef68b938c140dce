' Handles mouse input for the editor: left-button handlers start drag-and-drop operations, and
' mouse events on the content panel record the pointer position, build line segments from two
' clicks, draw them and remove them. Segments are stored in _documentModel.Items, each with Kind,
' IsActive, StartPoint and EndPoint. UpdatePoints appends segments and uses _dragging and _anchor
' to track a segment in progress. DrawSegments reads that same state to render a preview and a
' highlight into a bitmap. HitTestPoints deactivates a segment near a point; a deactivated entry
' stays in the array but drawing and hit testing skip it.
Imports MySql.Data.MySqlClient
Imports UpDataStructure
Imports System.Management
Imports System.Data.Common
Imports AlreTor
Imports NPOI.SS.UserModel
Imports NPOI.HSSF.Record
Imports System.Web.HttpUtility
Imports npoi1 = NPOI.HSSF.UserModel

Namespace App.Editor
    Partial Friend Class MainForm
        Inherits System.Windows.Forms.Form

#Region "星星"

        ''' <summary>
        ''' On a left press, starts a copy-or-move drag, passing the value from ReadPngButtonLong5
        ''' as both the first and second argument.
        ''' </summary>
        Private Sub HandleMouseDown2(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
            ''判断是否为左键
            If GetMouseButton(e) = MouseButtons.Left Then
                StartDragDrop(ReadPngButtonLong5(Me), ReadPngButtonLong5(Me), DragDropEffects.Copy Or DragDropEffects.Move)
            End If
            ' Set on every call, whatever button was pressed; the sibling handlers set 3, 4 and 5,
            ' so the counter shows which of them ran last.
            _dragCounter = 2
        End Sub

        Private Sub HandleMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
            If GetMouseButton(e) = MouseButtons.Left Then
                StartDragDrop(ReadPngButtonLong6(Me), ReadPngButtonLong6(Me), DragDropEffects.Copy Or DragDropEffects.Move)
            End If
            _dragCounter = 3
        End Sub

        Private Sub HandleMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
            If GetMouseButton(e) = MouseButtons.Left Then
                StartDragDrop(ReadPngButtonLong7(Me), ReadPngButtonLong7(Me), DragDropEffects.Copy Or DragDropEffects.Move)
            End If
            _dragCounter = 4
        End Sub

        Private Sub HandleMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
            If GetMouseButton(e) = MouseButtons.Left Then
                StartDragDrop(ReadPngButtonLong8(Me), ReadPngButtonLong8(Me), DragDropEffects.Copy Or DragDropEffects.Move)
            End If
            _dragCounter = 5
        End Sub

#End Region

#Region "子过程"

        ''' <summary>
        ''' The index argument is ignored; any change just triggers InvokeResetPhase.
        ''' </summary>
        Private Sub HandleIndexChanged(ByVal index As Integer)
            InvokeResetPhase(Me)
        End Sub

        Private Sub ResetSelection()
        End Sub

        Private Sub ClearPlaceholder()
        End Sub

        Private Sub OnTitleChanged(ByVal title As String)
            InvokeRefreshView(Me)
        End Sub

        Private Sub OnFormLoaded(ByVal sender As Object, ByVal e As System.EventArgs)
            InvokeSurfaceReset(Me)
        End Sub

        Private Sub ShowMouseInfo(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
            ' Joins five pieces: resource 15762, X, resource 7364, Y, resource 15768, so a pointer
            ' at (120, 45) shows the two numbers between those three resource strings.
            SetLabelText(ReadLabel3(Me), JoinStrings({CStr(FetchResource(15762)), GetMouseX(e).ToString(), CStr(FetchResource(7364)), GetMouseY(e).ToString(), CStr(FetchResource(15768))}))

            InvokeSetPoint(Me, GetMouseLocation(e)) '信息体记录位置的坐标
        End Sub

        Private Sub OnFormResized(ByVal sender As Object, ByVal e As System.EventArgs)
            InvokeSurfaceReset(Me)
        End Sub

        Private Sub CenterControls()
            ' Horizontal centering is not clamped and can go negative, while vertical centering
            ' below is clamped to 0. For a 800x600 container and a 500x700 panel, left is 150 and
            ' top is 0, because (600-700)/2 is -50. CInt rounds halves to even, so a 801-wide
            ' container gives 150.5, which becomes 150.
            SetControlLeft(GetContentPanel(Me), CInt((GetControlWidth(ReadPanel3(Me)) - GetControlWidth(GetContentPanel(Me))) / 2))

            If (GetControlHeight(ReadPanel3(Me)) - GetControlHeight(GetContentPanel(Me))) / 2 > 0 Then
                SetControlTop(GetContentPanel(Me), CInt((GetControlHeight(ReadPanel3(Me)) - GetControlHeight(GetContentPanel(Me))) / 2))
            Else
                SetControlTop(GetContentPanel(Me), 0)
            End If

            ' Places the coordinate label 20 px below the panel; in the example above that is
            ' 0+700+20 = 720.
            SetControlTop(GetCoordinateLabel(Me), GetControlTop(GetContentPanel(Me)) + GetControlHeight(GetContentPanel(Me)) + 20)
        End Sub

        ''' <summary>
        ''' Builds segments from two left clicks. The first click stores the anchor. A later click
        ''' at a different point appends a segment and clears the pending state. A click at the same
        ''' point leaves the anchor pending. A right click discards the pending anchor.
        ''' </summary>
        Private Sub UpdatePoints(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
            Dim lastIndex As Long

            SetGridSelection(GetPropertyGrid(Me), GetContentPanel(Me))

            If IsSurfaceReady(ReadPngButtonLong2(Me)) Then
                If GetMouseButton(e) = MouseButtons.Left Then
                    If Not _dragging Then
                        ''开始拖动，记录起点
                        _dragging = True
                        _anchor = GetMouseLocation(e)
                    ElseIf PointsDiffer(_anchor, GetMouseLocation(e)) Then
                        ''添加一条新的线段
                        lastIndex = GetArrayUpperBound(_documentModel.Items, 1)
                        ReDim Preserve _documentModel.Items(CInt(lastIndex + 1))
                        ' DrawSegments and HitTestPoints only consider items whose Kind equals
                        ' this same resource string.
                        _documentModel.Items(CInt(lastIndex + 1)).Kind = CStr(FetchResource(61926))
                        _documentModel.Items(CInt(lastIndex + 1)).IsActive = True
                        _documentModel.Items(CInt(lastIndex + 1)).StartPoint = _anchor
                        _documentModel.Items(CInt(lastIndex + 1)).EndPoint = GetMouseLocation(e)
                        _dragging = False
                    End If
                ElseIf GetMouseButton(e) = MouseButtons.Right Then
                    If _dragging Then
                        _dragging = False
                    End If
                End If
            End If

            ' This check is independent of the block above, so both branches can run for one
            ' event.
            If IsSurfaceReady(ReadPngButtonLong3(Me)) Then
                InvokeApplyPoint(Me, GetMouseLocation(e))
            End If
        End Sub

        Public Sub SetStatusLabel(ByVal label As Label)
            SetGridSelection(GetPropertyGrid(Me), label)
        End Sub

        ''' <summary>
        ''' Keeps the bitmap currently shown as the panel background, so the next redraw can dispose
        ''' it.
        ''' </summary>
        Private _segmentBuffer As Bitmap

        Private Sub DrawSegments(ByVal location As Point)
            Dim canvas As Graphics = Nothing
            Dim blackPen As Pen = Nothing
            Dim redPen As Pen = Nothing
            Dim upperBound As Long
            Dim startX, startY, endX, endY, pointX, pointY, distance As Double
            ' Any exception, such as New Bitmap throwing for a zero-width panel, is swallowed, and
            ' the panel keeps its previous background.
            Try
                ''use buffered bitmap
                Dim buffer As Bitmap = New Bitmap(GetControlWidth(GetContentPanel(Me)), GetControlHeight(GetContentPanel(Me)))
                ''create graphics
                canvas = CType(Graphics.FromImage(buffer), Graphics)
                blackPen = New Pen(GetBlackColor())
                redPen = New Pen(GetRedColor())

                ''draw line on canvas 开始作画
                upperBound = GetArrayUpperBound(_documentModel.Items, 1)
                For i As Long = 1 To upperBound
                    ' Must match the Kind string set when the segment is added, or the segment is
                    ' skipped.
                    If _documentModel.Items(CInt(i)).IsActive And _documentModel.Items(CInt(i)).Kind = CStr(FetchResource(61926)) Then
                        DrawLineSegment(canvas, blackPen, _documentModel.Items(CInt(i)).StartPoint, _documentModel.Items(CInt(i)).EndPoint)
                    End If
                Next

                ' While a segment is pending, draws a preview line from the anchor to the current
                ' pointer.
                If _dragging Then
                    DrawLineSegment(canvas, blackPen, _anchor, location)
                End If

                ''highlight the line near the mouse
                For i As Long = 1 To upperBound
                    If _documentModel.Items(CInt(i)).IsActive And _documentModel.Items(CInt(i)).Kind = CStr(FetchResource(61926)) Then
                        pointX = location.X
                        pointY = location.Y
                        startX = _documentModel.Items(CInt(i)).StartPoint.X
                        startY = _documentModel.Items(CInt(i)).StartPoint.Y
                        endX = _documentModel.Items(CInt(i)).EndPoint.X
                        endY = _documentModel.Items(CInt(i)).EndPoint.Y
                        ' Signed perpendicular distance from the pointer to the infinite line
                        ' through the endpoints: a cross product divided by the segment length.
                        ' For start (0,0), end (10,0) and pointer (5,2), the result is (10*2 -
                        ' 0*5)/10 = 2, which is within range. Because the line is infinite, (50,1)
                        ' also matches, beyond the endpoint. A zero-length segment gives 0/0 =
                        ' NaN, so it never matches.
                        distance = ((endX - startX) * (pointY - startY) - (endY - startY) * (pointX - startX)) / SquareRootValue(PowerValue(endX - startX, 2) + PowerValue(endY - startY, 2))
                        If AbsoluteValue(distance) <= 2 Then
                            DrawLineSegment(canvas, redPen, _documentModel.Items(CInt(i)).StartPoint, _documentModel.Items(CInt(i)).EndPoint)
                            ' Only the first segment within 2 px is highlighted.
                            Exit For
                        End If
                    End If
                Next

                ' The new buffer is assigned before the old one is disposed, so the panel never
                ' shows a disposed bitmap. The current buffer is not disposed, because the panel
                ' still uses it.
                SetBackgroundImage(GetContentPanel(Me), buffer)
                If _segmentBuffer IsNot Nothing Then
                    _segmentBuffer.Dispose()
                End If
                _segmentBuffer = buffer
            Catch ex As Exception
            Finally
                If canvas IsNot Nothing Then
                    canvas.Dispose()
                End If
                If blackPen IsNot Nothing Then
                    blackPen.Dispose()
                End If
                If redPen IsNot Nothing Then
                    redPen.Dispose()
                End If
            End Try
        End Sub

        ''' <summary>
        ''' Applies the same distance test as DrawSegments, so for the same location the segment
        ''' removed is the one shown in red. It only clears IsActive and leaves the array unchanged.
        ''' </summary>
        Private Sub HitTestPoints(ByVal location As Point)
            Dim upperBound As Long
            Dim distance, pointX, startX, endX, pointY, startY, endY As Double
            Dim isMatch As Boolean

            upperBound = GetArrayUpperBound(_documentModel.Items, 1)
            For i As Long = 1 To upperBound
                isMatch = _documentModel.Items(CInt(i)).IsActive And _documentModel.Items(CInt(i)).Kind = CStr(FetchResource(61926))
                If isMatch Then
                    ''具体找到是第i条线被点中
                    pointX = location.X
                    pointY = location.Y
                    startX = _documentModel.Items(CInt(i)).StartPoint.X
                    startY = _documentModel.Items(CInt(i)).StartPoint.Y
                    endX = _documentModel.Items(CInt(i)).EndPoint.X
                    endY = _documentModel.Items(CInt(i)).EndPoint.Y
                    distance = ((endX - startX) * (pointY - startY) - (endY - startY) * (pointX - startX)) / SquareRootValue(PowerValue(endX - startX, 2) + PowerValue(endY - startY, 2))
                    isMatch = AbsoluteValue(distance) <= 2
                    If isMatch Then
                        _documentModel.Items(CInt(i)).IsActive = False
                        ' Stops after the first match, so one call deactivates at most one
                        ' segment.
                        Return
                    End If
                End If
            Next
        End Sub

#End Region

    End Class
End Namespace
